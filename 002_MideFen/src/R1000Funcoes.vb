' Keeps one contributor-information record of the R1000 Reinf event in public fields and moves it
' between the R1000REINF table, an XML event file and a content check. The record is keyed by ID
' together with CaixaEntrada, and the caller fills the connection strings and key fields before
' any call. BuscaUltimoIDR1000 proposes the next ID, while BuscaRegistroIDR1000 or
' BuscaDadosContato load fields from the table. ValidaConteudo checks them, and GeraR1000XML
' writes the event and loads the resulting file into XMLEvt. SalvaR1000 stores whatever XMLEvt
' holds, so generating the XML before saving is what puts the event into the row. Every database
' method shares one connection, command and reader, so calls on one instance must not overlap.
Imports System.IO
Imports System.Xml

Public Class R1000Funcoes

    Dim teste = "ola fulana do sourcesafe"

    ''' <summary>
    ''' Used for Funcoes.SQLDate, which turns the period strings into SQL literals placed directly
    ''' in the text of SalvaR1000's statements.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Part of the record key in every query that filters by ID, and GeraR1000XML also takes its
    ''' first eight characters as nrInsc.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' A single connection reused by every method: each one opens it only if it is closed and
    ''' closes it in Finally.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection()
    ''' <summary>
    ''' A single command reused by every query. Its parameter collection is cleared in Finally by
    ''' the methods that fill it, so the next method starts with no leftover values.
    ''' </summary>
    Private cmd As New System.Data.OleDb.OleDbCommand
    Dim objTran As OleDb.OleDbTransaction
    Public DataSet As New System.Data.DataSet
    Private dtAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The last reader opened is left to closing the connection, which ends it when Finally runs.
    ''' </summary>
    Private RS As OleDb.OleDbDataReader
    Private SQL As String

    Public Ano As String = ""
    Public Mes As String = ""
    Public ID As String = ""

    Public PeriodoDe As String = ""
    Public PeriodoAte As String = ""

    Public IND As String = ""
    Public classTrib As String = ""
    Public indEscrituracao As String = ""
    Public indDesoneracao As String = ""
    Public indAcordoIsenMulta As String = ""
    Public indSitPJ As String = ""

    Public nmCtt As String = ""
    Public cpfCtt As String = ""
    Public foneFixo As String = ""
    Public foneCel As String = ""
    Public email As String = ""

    Public ideEFR As String = ""
    Public cnpjEFR As String = ""

    ''' <summary>
    ''' Only filled from the table when IND is "A", and only written to the XML inside the alteracao
    ''' branch.
    ''' </summary>
    Public PeriodoDeNovaValidade As String = ""
    Public PeriodoAteNovaValidade As String = ""

    Public Usuario As String = ""

    Public XMLEvt As String = ""

    ''' <summary>
    ''' Messages are appended and never reset here, so the caller must clear this field before
    ''' reusing the instance for another check.
    ''' </summary>
    Public MensagemErro As String = ""

    ''' <summary>
    ''' Returns the next ID as five zero-padded digits. SQL Server takes the row with the highest
    ''' ID, keeps its last five characters and adds 1 numerically, so "00042" yields 43, which is
    ''' padded back to "00043".
    ''' </summary>
    Function BuscaUltimoIDR1000()
        Try
            BuscaUltimoIDR1000 = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            SQL = "select top 1 " & _
                  " RIGHT(isnull(ID,''), 5) + 1 as NovoID " & _
                  "FROM " & _
                  "R1000REINF " & _
                  "order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                BuscaUltimoIDR1000 = (RS("NovoID").ToString.PadLeft(5, "0"))
            End While
            ' An empty table returns no row, so the result stays empty and falls back to the first
            ' ID.
            If BuscaUltimoIDR1000.ToString() = "" Then BuscaUltimoIDR1000 = "00001"
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the row matching ID and CaixaEntrada into the public fields and returns an empty
    ''' string. If several rows match, each one read overwrites the fields, so the last one wins.
    ''' With no match, every field keeps its previous value.
    ''' </summary>
    Function BuscaRegistroIDR1000()
        Try
            BuscaRegistroIDR1000 = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB

            SQL = "select * FROM R1000REINF"
            SQL += " where ID = ?"
            SQL += " and CaixaEntrada = ?"
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, so these two calls must follow the order
            ' of ID and CaixaEntrada in the WHERE clause.
            AdicionaParametro(ID)
            AdicionaParametro(Me.CaixaEntrada)
            RS = cmd.ExecuteReader

            While RS.Read

                ' Periods are held as dd/MM/yyyy text, which is the form GeraR1000XML parses with
                ' CDate and SalvaR1000 hands to SQLDate.
                PeriodoDe = Format(RS("PeriodoDe"), "dd/MM/yyyy")
                PeriodoAte = Format(RS("PeriodoAte"), "dd/MM/yyyy")

                Usuario = RS("Usuario").ToString.Trim

                ' An IND value other than I, A or E leaves IND unchanged from before.
                If RS("IND").ToString.Trim = "I" Then
                    IND = "I"
                ElseIf RS("IND").ToString.Trim = "A" Then
                    IND = "A"
                    ' These are assigned without ToString, so a null column here makes the String
                    ' conversion throw. The error is rethrown as a "Mensagem:" exception.
                    PeriodoDeNovaValidade = RS("PeriodoDeNovaValidade")
                    PeriodoAteNovaValidade = RS("PeriodoAteNovaValidade")
                ElseIf RS("IND").ToString.Trim = "E" Then
                    IND = "E"
                End If

                classTrib = RS("classTrib").ToString.Trim
                indEscrituracao = RS("indEscrituracao").ToString.Trim
                indDesoneracao = RS("indDesoneracao").ToString.Trim
                indAcordoIsenMulta = RS("indAcordoIsenMulta").ToString.Trim
                indSitPJ = RS("indSitPJ").ToString.Trim
                nmCtt = RS("nmCtt").ToString.Trim
                cpfCtt = RS("cpfCtt").ToString.Trim
                foneFixo = RS("foneFixo").ToString.Trim
                foneCel = RS("foneCel").ToString.Trim
                email = RS("email").ToString.Trim
                ideEFR = RS("ideEFR").ToString.Trim
                cnpjEFR = RS("cnpjEFR").ToString.Trim
                XMLEvt = RS("XMLEvt").ToString.Trim
                Ano = RS("Ano").ToString.Trim
                Mes = RS("Mes").ToString.Trim

            End While
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string so that AddWithValue always gets a value. The "?" name
    ''' carries no meaning because OleDb matches parameters only by their order.
    ''' </summary>
    Private Sub AdicionaParametro(ByVal valor As String)
        cmd.Parameters.AddWithValue("?", If(valor, String.Empty))
    End Sub

    ''' <summary>
    ''' Prefills only the contact fields from the newest row of the whole table, ordered by the
    ''' DataHoraCriacao that SalvaR1000 stamps with GETDATE(), whatever its CaixaEntrada or ID.
    ''' </summary>
    Public Sub BuscaDadosContato()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB

            SQL = "select top 1 nmCtt, cpfCtt, foneFixo, foneCel, email from R1000REINF"
            SQL += " order by DataHoraCriacao desc"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read

                nmCtt = RS("nmCtt").ToString.Trim
                cpfCtt = RS("cpfCtt").ToString.Trim
                foneFixo = RS("foneFixo").ToString.Trim
                foneCel = RS("foneCel").ToString.Trim
                email = RS("email").ToString.Trim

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
    ''' Replaces the stored record in one transaction: it deletes any row with the same ID,
    ''' CaixaEntrada and both periods, then inserts the current fields. It returns True on success,
    ''' and every failure is rethrown as an exception rather than returned.
    ''' </summary>
    Function SalvaR1000()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            SQL = "delete R1000REINF "
            SQL = SQL & "where ID = ?"
            SQL = SQL & " and CaixaEntrada = ?"
            SQL += " and PeriodoDe = " & Funcoes.SQLDate(PeriodoDe, "S", "smalldatetime")
            SQL += " and PeriodoAte = " & Funcoes.SQLDate(PeriodoAte, "S", "smalldatetime")
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Me.CaixaEntrada)
            cmd.ExecuteNonQuery()
            ' Clearing here is required because the INSERT builds a fresh positional list.
            ' Leftover delete parameters would shift every value by two columns.
            cmd.Parameters.Clear()

            SQL = "INSERT INTO R1000REINF ("
            SQL += "Ano, "
            SQL += "Mes, "
            SQL += "CaixaEntrada, "
            SQL += "ID, "
            SQL += "PeriodoDe, "
            SQL += "PeriodoAte, "
            SQL += "PeriodoDeNovaValidade, "
            SQL += "PeriodoAteNovaValidade, "
            SQL += "IND, "
            SQL += "classTrib, "
            SQL += "indEscrituracao, "
            SQL += "indDesoneracao, "
            SQL += "indAcordoIsenMulta, "
            SQL += "indSitPJ, "
            SQL += "nmCtt, "
            SQL += "cpfCtt, "
            SQL += "foneFixo, "
            SQL += "foneCel, "
            SQL += "email, "
            SQL += "ideEFR, "
            SQL += "cnpjEFR,"
            SQL += "XMLEvt,"
            SQL += "DataHoraCriacao,"
            SQL += "Usuario"
            SQL += ") values ( "
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' The first four placeholders are bound now, the four dates go into the text as
            ' literals, and the remaining fifteen are bound after the loop below. The order of
            ' AdicionaParametro calls must match the column order exactly.
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Me.CaixaEntrada)
            AdicionaParametro(ID)
            SQL += Funcoes.SQLDate(PeriodoDe, "S", "smalldatetime") & ","
            SQL += Funcoes.SQLDate(PeriodoAte, "S", "smalldatetime") & ","
            SQL += Funcoes.SQLDate(PeriodoDeNovaValidade, "S", "smalldatetime") & ","
            SQL += Funcoes.SQLDate(PeriodoAteNovaValidade, "S", "smalldatetime") & ","
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' DataHoraCriacao comes from the database clock, not from a parameter, so no
            ' AdicionaParametro call stands for it.
            SQL += "GETDATE(),"
            SQL = SQL & "?)"
            AdicionaParametro(IND)
            AdicionaParametro(classTrib)
            AdicionaParametro(indEscrituracao)
            AdicionaParametro(indDesoneracao)
            AdicionaParametro(indAcordoIsenMulta)
            AdicionaParametro(indSitPJ)
            AdicionaParametro(nmCtt)
            AdicionaParametro(cpfCtt)
            AdicionaParametro(foneFixo)
            AdicionaParametro(foneCel)
            AdicionaParametro(email)
            AdicionaParametro(ideEFR)
            AdicionaParametro(cnpjEFR)
            AdicionaParametro(XMLEvt)
            AdicionaParametro(Usuario)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            objTran.Commit()

            Return True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            ' After Commit the transaction no longer reports a connection, so this rollback only
            ' runs when an error stopped the code before the commit.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            cmd.Transaction = Nothing
            objTran = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the event for the current fields to Reinf_eve_R1000.xml in the given folder. It hands
    ''' that file to GerarXMLEnvioLoteAssincronoAssinado and then reads the same file back into
    ''' XMLEvt. The result is True on any normal return, and errors surface as exceptions.
    ''' </summary>
    Function GeraR1000XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)
        Dim Path As String = MySettingsPathNFeXML & "\Reinf_eve_R1000.xml"
        ' Same path as Path, so XMLEvt receives whatever that file contains after the call at the
        ' end.
        Dim PathSingner As String = MySettingsPathNFeXML & "\Reinf_eve_R1000.xml"

        GeraR1000XML = True

        Dim tx As XmlTextWriter = Nothing
        Try
            tx = New XmlTextWriter(Path, Nothing)

            tx.WriteStartDocument()

            tx.WriteStartElement("Reinf")
            tx.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtInfoContribuinte/v2_01_02")


            tx.WriteStartElement("evtInfoContri")
            ' The event id is the literal "ID" followed by the record's ID field.
            tx.WriteAttributeString("id", "ID" & ID)

            tx.WriteStartElement("ideEvento")

            tx.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            tx.WriteElementString("procEmi", "1")
            tx.WriteElementString("verProc", Diversos.Reinv_var_verProc)

            tx.WriteEndElement()

            tx.WriteStartElement("ideContri")

            tx.WriteElementString("tpInsc", "1")
            ' Mid is 1-based, so for a key "ABCDEFGHIJ" this writes "ABCDEFGH".
            tx.WriteElementString("nrInsc", Mid(CaixaEntrada, 1, 8))

            tx.WriteEndElement()



            tx.WriteStartElement("infoContri")

            ' The IND value picks one of three children of infoContri. Any other value leaves
            ' infoContri empty.
            If IND = "I" Then

                tx.WriteStartElement("inclusao")

                tx.WriteStartElement("idePeriodo")
                ' CDate parses the stored text under the current culture, and the output keeps
                ' only year and month, so any day inside a month gives the same value.
                tx.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))
                tx.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))
                tx.WriteEndElement()

                tx.WriteStartElement("infoCadastro")
                tx.WriteElementString("classTrib", classTrib)
                tx.WriteElementString("indEscrituracao", indEscrituracao)
                tx.WriteElementString("indDesoneracao", indDesoneracao)
                tx.WriteElementString("indAcordoIsenMulta", indAcordoIsenMulta)
                tx.WriteElementString("indSitPJ", indSitPJ)

                tx.WriteStartElement("contato")
                tx.WriteElementString("nmCtt", nmCtt)
                tx.WriteElementString("cpfCtt", cpfCtt)
                tx.WriteElementString("foneFixo", foneFixo)
                ' In the inclusion branch a blank mobile number leaves out the foneCel element
                ' entirely, while the alteracao branch below always writes it.
                If foneCel.Trim().Length <> 0 Then
                    tx.WriteElementString("foneCel", foneCel)
                End If
                tx.WriteElementString("email", email)
                tx.WriteEndElement()

                tx.WriteStartElement("softHouse")
                tx.WriteElementString("cnpjSoftHouse", "00000000000000")
                tx.WriteElementString("nmRazao", "SOFTHOUSE EXEMPLO LTDA")
                tx.WriteElementString("nmCont", "Contato Exemplo")
                tx.WriteElementString("telefone", "1100000000")
                tx.WriteElementString("email", "contato@softhouse.example")
                tx.WriteEndElement()

                tx.WriteEndElement()

                tx.WriteEndElement()

            ElseIf IND = "A" Then

                tx.WriteStartElement("alteracao")

                tx.WriteStartElement("idePeriodo")
                tx.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))
                tx.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))
                tx.WriteEndElement()

                tx.WriteStartElement("infoCadastro")
                tx.WriteElementString("classTrib", classTrib)
                tx.WriteElementString("indEscrituracao", indEscrituracao)
                tx.WriteElementString("indDesoneracao", indDesoneracao)
                tx.WriteElementString("indAcordoIsenMulta", indAcordoIsenMulta)
                tx.WriteElementString("indSitPJ", indSitPJ)

                tx.WriteStartElement("contato")
                tx.WriteElementString("nmCtt", nmCtt)
                tx.WriteElementString("cpfCtt", cpfCtt)
                tx.WriteElementString("foneFixo", foneFixo)
                tx.WriteElementString("foneCel", foneCel)
                tx.WriteElementString("email", email)
                tx.WriteEndElement()

                tx.WriteStartElement("softHouse")
                tx.WriteElementString("cnpjSoftHouse", "00000000000000")
                tx.WriteElementString("nmRazao", "SOFTHOUSE EXEMPLO LTDA")
                tx.WriteElementString("nmCont", "Contato Exemplo")
                tx.WriteElementString("telefone", "1100000000")
                tx.WriteElementString("email", "contato@softhouse.example")
                tx.WriteEndElement()

                tx.WriteEndElement()

                ' novaValidade exists only in alteracao and needs both new-validity fields to
                ' parse as dates. Empty values make CDate throw.
                tx.WriteStartElement("novaValidade")
                tx.WriteElementString("iniValid", Format(CDate(PeriodoDeNovaValidade), "yyyy-MM"))
                tx.WriteElementString("fimValid", Format(CDate(PeriodoAteNovaValidade), "yyyy-MM"))
                tx.WriteEndElement()

                tx.WriteEndElement()

            ElseIf IND = "E" Then

                tx.WriteStartElement("exclusao")
                tx.WriteStartElement("idePeriodo")
                tx.WriteElementString("iniValid", Format(CDate(PeriodoDe), "yyyy-MM"))
                tx.WriteElementString("fimValid", Format(CDate(PeriodoAte), "yyyy-MM"))
                tx.WriteEndElement()
                tx.WriteEndElement()

            End If

            ' These three closes end infoContri, evtInfoContri and the Reinf root, in that order.
            tx.WriteEndElement()

            tx.WriteEndElement()
            tx.WriteEndElement()

            ' The writer must be closed before the next call reads the file, so the document has
            ' to be flushed and complete at this point.
            tx.Close()

            Dim CriaXML As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            CriaXML.GerarXMLEnvioLoteAssincronoAssinado(Path, PathSingner, ID)

            XMLEvt = File.ReadAllText(PathSingner)
            GeraR1000XML = True


        Catch ex As Exception
            GeraR1000XML = False
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Only reached with an open writer when an exception interrupted writing. This
            ' releases the file handle.
            If tx IsNot Nothing AndAlso tx.WriteState <> WriteState.Closed Then tx.Close()
        End Try

    End Function


    ''' <summary>
    ''' Runs checks only when IND is "A" or "I", appending one line per problem to MensagemErro. It
    ''' returns False if MensagemErro is non-empty at the end, including text left from an earlier
    ''' call. For "E" or any other IND it returns True without checking.
    ''' </summary>
    Function ValidaConteudo()
        ValidaConteudo = True
        If IND = "A" Or IND = "I" Then
            If foneFixo.Length = 0 And foneCel.Length = 0 Then
                MensagemErro += " - Um dos telefones de contato (fixo ou celular) devem ser preenchidos!" & vbCrLf
            End If
            ' Length counts characters, not digits, so "11 9876543" (ten characters) passes, while
            ' "123456789" fails.
            If foneFixo.Length > 0 And foneFixo.Length < 10 Then
                MensagemErro += " - O telefone deve ter no mínimo dez digitos." & vbCrLf
            End If
            If foneCel.Length > 0 And foneCel.Length < 10 Then
                MensagemErro += " - O celular deve ter no mínimo dez digitos." & vbCrLf
            End If
            If email.IndexOf("@") = -1 Or email.IndexOf("@") = email.Length - 1 Or email.IndexOf("@") = 0 Then
                MensagemErro += " - O e-mail deve conter um caracter '@' e não pode estar no fim do mesmo." & vbCrLf
            End If
            ' Likewise only the first "." counts, so "a.b@c" passes this check even though nothing
            ' after the "@" contains a dot.
            If email.IndexOf(".") = -1 Or email.IndexOf(".") = email.Length - 1 Or email.IndexOf(".") = 0 Then
                MensagemErro += " - O e-mail deve conter um caracter '.' e não pode estar no fim do mesmo." & vbCrLf
            End If
            ' The CNPJ is required only when ideEFR is exactly "N".
            If ideEFR = "N" And cnpjEFR.Length = 0 Then
                MensagemErro += " - O CNPJ do Ente Federativo Responsável - EFR é obrigatório quando o Órgão Público não é EFR." & vbCrLf
            End If
            If nmCtt.Length = 0 Then
                MensagemErro += " - Nome do Contato deve ser preenchido!" & vbCrLf
            End If
            If cpfCtt.Length = 0 Then
                MensagemErro += " - CPF do Contato deve ser preenchido!" & vbCrLf
            End If
            If MensagemErro.Length > 0 Then
                ValidaConteudo = False
            End If
        End If
    End Function

End Class
