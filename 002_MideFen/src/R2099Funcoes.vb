' Loads, checks, saves and builds the XML for the R2099 (evtFechaEvPer) record kept in R2099REINF.
' The public fields hold the record. BuscaRegistroIDR2099 fills all of them from one saved row,
' BuscaDadosContato fills only the four contact fields from the newest row, and callers may also
' set them directly. ValidaConteudo checks the contact fields, and GeraR2099XML writes the XML,
' hands it off and keeps the file text in XMLEvt. SalvaR2099 replaces the row keyed by ID and
' CaixaEntrada with the current field values. Every method shares one connection and command,
' opened and closed within the call.
Imports System
Imports System.Linq
Imports System.Data.OleDb
Imports System.Data.Sql

Imports System.Data
Imports System.IO
Imports System.Xml
Imports System.Web
Imports System.Web.Services

Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

Public Class R2099Funcoes

    Dim Funcoes As New TORROREXMonitorFuncoes

    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""

    Public CaixaEntrada As String = ""

    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction

    Public DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader

    Dim SQL As String

    Public Ano As String = ""
    Public Mes As String = ""

    Public ID As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public nmResp As String = ""
    Public cpfResp As String = ""
    Public telefone As String = ""
    Public email As String = ""
    Public evtServTm As String = ""
    Public evtServPr As String = ""
    Public evtAssDespRec As String = ""
    Public evtAssDespRep As String = ""
    Public evtComProd As String = ""
    Public evtCPRB As String = ""
    Public evtAquis As String = ""
    Public evtPgtos As String = ""
    Public compSemMovto As String = ""
    ''' <summary>
    ''' Collects validation messages, each ending in vbCrLf. ValidaConteudo appends to it and never
    ''' clears it.
    ''' </summary>
    Public MensagemErro As String = ""

    Public Usuario As String = ""
    Public XMLEvt As String = ""

    ''' <summary>
    ''' Copies nmResp, cpfResp, telefone and email, trimmed, from the most recently created row of
    ''' any CaixaEntrada, since the query has no filter. If the table is empty, the fields keep
    ''' their current values.
    ''' </summary>
    Sub BuscaDadosContato()
        Try
            'Abre a Conexão com o banco de dados
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            SQL = "select top 1 nmResp, cpfResp, telefone, email from R2099REINF"
            SQL = SQL + " order by DataHoraCriacao desc"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                nmResp = RS("nmResp").ToString.Trim
                cpfResp = RS("cpfResp").ToString.Trim
                telefone = RS("telefone").ToString.Trim
                email = RS("email").ToString.Trim
            End While

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False whenever MensagemErro is non-empty after the checks, and that includes text
    ''' left over from an earlier call. A field made only of spaces counts as empty, so a blank
    ''' telefone and email add two lines and return False.
    ''' </summary>
    Public Function ValidaConteudo()
        ValidaConteudo = True

        If nmResp.Trim.Length = 0 Then
            MensagemErro = MensagemErro & "O preenchimento do nome do responsável é obrigatório." & vbCrLf
        End If

        If cpfResp.Trim.Length = 0 Then
            MensagemErro = MensagemErro & "O preenchimento do CPF do responsável é obrigatório." & vbCrLf
        End If

        If telefone.Trim.Length = 0 Then
            MensagemErro = MensagemErro & "O preenchimento do telefone do responsável é obrigatório." & vbCrLf
        End If

        If email.Trim.Length = 0 Then
            MensagemErro = MensagemErro & "O preenchimento do e-mail do responsável é obrigatório." & vbCrLf
        End If

        If MensagemErro.Length > 0 Then
            ValidaConteudo = False
        End If

    End Function

    ''' <summary>
    ''' Loads every field from the row matching the current ID and CaixaEntrada. With no match the
    ''' fields stay as they were, and with several rows the last one read wins. Columns assigned
    ''' without ToString are converted straight to String, so a NULL in any of them raises an
    ''' InvalidCastException. That exception is reported with the "Mensagem: " prefix.
    ''' </summary>
    Public Sub BuscaRegistroIDR2099()
        Try
            'Abre a Conexão com o banco de dados
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            SQL = "select * FROM R2099REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                perApur = RS("perApur")
                tpInsc = RS("tpInsc")
                nrInsc = RS("nrInsc")
                nmResp = RS("nmResp")
                cpfResp = RS("cpfResp")
                telefone = RS("telefone")
                email = RS("email")
                evtServTm = RS("evtServTm")
                evtServPr = RS("evtServPr")
                evtAssDespRec = RS("evtAssDespRec")
                evtAssDespRep = RS("evtAssDespRep")
                evtComProd = RS("evtComProd")
                evtCPRB = RS("evtCPRB")
                evtAquis = RS("evtAquis")
                evtPgtos = RS("evtPgtos")
                compSemMovto = RS("compSemMovto").ToString
                ' ToString turns a NULL in compSemMovto, XMLEvt, Ano or Mes into an empty string.
                XMLEvt = RS("XMLEvt").ToString

                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString

            End While
        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the highest ID stored under the current CaixaEntrada, left-padded with zeros to five
    ''' characters, so "42" becomes "00042". It does not add one. A NULL ID comes back from SQL as
    ''' '' and becomes "00000". With no rows the result stays an empty string, and values of five or
    ''' more characters are returned unchanged.
    ''' </summary>
    Function BuscaUltimoNumeroIDR2099()
        Try
            BuscaUltimoNumeroIDR2099 = ""
            'Abre a Conexão com o banco de dados
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            SQL = "select top 1 isnull(ID,'') as NovoID FROM R2099REINF "
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read

                BuscaUltimoNumeroIDR2099 = RS("NovoID").ToString.PadLeft(5, "0"c)

            End While
            ' Exit Function still runs the Finally block, so the connection is closed before the
            ' value reaches the caller.
            Exit Function

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Proposes the next ID from the highest ID across all CaixaEntrada values, not only the
    ''' current one.
    ''' </summary>
    Function BuscaUltimoIDR2099()
        Try
            BuscaUltimoIDR2099 = ""
            'Abre a Conexão com o banco de dados
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Connection = DB
            ' SQL Server converts the last five characters to a number before adding 1, so ID
            ' "00041" gives 42, padded to "00042". A NULL ID becomes '', which converts to 0 and
            ' gives "00001". A tail that is not numeric makes the query fail with an
            ' OleDbException.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R2099REINF order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read

                BuscaUltimoIDR2099 = RS("NovoID").ToString.PadLeft(5, "0"c)

            End While

            ' An empty table returns no row, so the first ID handed out is "00001".
            If BuscaUltimoIDR2099.ToString = "" Then
                BuscaUltimoIDR2099 = "00001"
            End If
            Exit Function

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the row for the current ID and CaixaEntrada by deleting it, then inserting the
    ''' field values. Unlike the R2098 save, Ano and Mes come from the public fields, so whatever
    ''' they hold is stored, empty by default. Returns True or throws a wrapped exception.
    ''' </summary>
    Public Function SalvaR2099()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "delete R2099REINF "
            SQL = SQL + "where ID = " & Funcoes.aspas(ID)
            SQL = SQL + " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            SQL = "INSERT INTO R2099REINF ("
            SQL = SQL + "Ano,"
            SQL = SQL + "Mes,"
            SQL = SQL + "CaixaEntrada, "
            SQL = SQL + "ID, "
            SQL = SQL + "perApur, "
            SQL = SQL + "tpInsc, "
            SQL = SQL + "nrInsc,"
            SQL = SQL + "nmResp,"
            SQL = SQL + "cpfResp,"
            SQL = SQL + "telefone,"
            SQL = SQL + " email,"
            SQL = SQL + " evtServTm,"
            SQL = SQL + " evtServPr,"
            SQL = SQL + " evtAssDespRec,"
            SQL = SQL + " evtAssDespRep,"
            SQL = SQL + " evtComProd,"
            SQL = SQL + " evtCPRB,"
            SQL = SQL + " evtAquis,"
            SQL = SQL + " evtPgtos,"
            SQL = SQL + " compSemMovto,"
            SQL = SQL + "Usuario,"
            SQL = SQL + "DataHoraCriacao,"
            SQL = SQL + "XMLEvt"
            SQL = SQL + ") values ( "

            SQL = SQL & Funcoes.aspas(Ano) & ","
            SQL = SQL & Funcoes.aspas(Mes) & ","

            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            SQL = SQL & Funcoes.aspas(ID) & ","
            ' perApur is formatted by Funcoes.SQLDate for a smalldatetime column rather than
            ' quoted with aspas.
            SQL = SQL + Funcoes.SQLDate(perApur, "S", "smalldatetime") + ","
            SQL = SQL & Funcoes.aspas(tpInsc) & ","
            SQL = SQL & Funcoes.aspas(nrInsc) & ","
            SQL = SQL & Funcoes.aspas(nmResp) & ","
            SQL = SQL & Funcoes.aspas(cpfResp) & ","
            SQL = SQL & Funcoes.aspas(telefone) & ","
            SQL = SQL & Funcoes.aspas(email) & ","
            SQL = SQL & Funcoes.aspas(evtServTm) & ","
            SQL = SQL & Funcoes.aspas(evtServPr) & ","
            SQL = SQL & Funcoes.aspas(evtAssDespRec) & ","
            SQL = SQL & Funcoes.aspas(evtAssDespRep) & ","
            SQL = SQL & Funcoes.aspas(evtComProd) & ","
            SQL = SQL & Funcoes.aspas(evtCPRB) & ","
            SQL = SQL & Funcoes.aspas(evtAquis) & ","
            SQL = SQL & Funcoes.aspas(evtPgtos) & ","
            ' A blank compSemMovto is stored as NULL instead of being passed to SQLDate.
            ' BuscaRegistroIDR2099 then reads that NULL back as an empty string.
            If compSemMovto.Trim.Length = 0 Then
                SQL = SQL + "NULL,"
            Else
                SQL = SQL + Funcoes.SQLDate(compSemMovto, "S", "smalldatetime") + ","
            End If

            SQL = SQL & Funcoes.aspas(Usuario) & ","
            ' BuscaDadosContato orders by this server timestamp, so the contact data it loads
            ' comes from whichever row was saved last.
            SQL = SQL + "GETDATE(),"
            SQL = SQL & Funcoes.aspas(XMLEvt) & ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True
        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the evtFechaEvPer document to Reinf_eve_R2099.xml under the given folder, overwriting
    ''' any earlier file. It then passes the file to TORROREXReinfPrincipalFuncoes and copies the
    ''' file text into XMLEvt for SalvaR2099 to store. Callers get True or an exception; the False
    ''' assignment is never returned.
    ''' </summary>
    Public Function GeraR2099XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)

        Dim Nome As String = MySettingsPathNFeXML + "\Reinf_eve_R2099.xml"
        ' Nome and NomeReal name the same file, so the text read into XMLEvt is whatever that path
        ' holds after the send helper has run.
        Dim NomeReal As String = MySettingsPathNFeXML + "\Reinf_eve_R2099.xml"

        GeraR2099XML = True
        Try

            'Gera XML
            Dim xmlXML1 As New XmlTextWriter(Nome, Nothing)

            xmlXML1.WriteStartDocument()
            ' The nesting is Reinf > evtFechaEvPer > ideEvento, ideContri, ideRespInf and
            ' infoFech. Each WriteEndElement closes the element opened most recently.
            xmlXML1.WriteStartElement("Reinf")
            xmlXML1.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtFechamento/v2_01_02")
            xmlXML1.WriteStartElement("evtFechaEvPer")
            ' The id attribute is "ID" plus the ID field, so ID "00007" gives id="ID00007".
            xmlXML1.WriteAttributeString("id", "ID" + ID)
            xmlXML1.WriteStartElement("ideEvento")
            xmlXML1.WriteElementString("perApur", perApur)
            xmlXML1.WriteElementString("tpAmb", Reinv_var_tpAmb)
            xmlXML1.WriteElementString("procEmi", "1")
            xmlXML1.WriteElementString("verProc", Reinv_var_verProc)
            xmlXML1.WriteEndElement()
            xmlXML1.WriteStartElement("ideContri")
            xmlXML1.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written, and a shorter value is
            ' written whole.
            xmlXML1.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            xmlXML1.WriteEndElement()
            ' ideRespInf carries the four contact fields that ValidaConteudo checks and
            ' BuscaDadosContato can prefill. They are written as held, with no trimming here.
            xmlXML1.WriteStartElement("ideRespInf")
            xmlXML1.WriteElementString("nmResp", nmResp)
            xmlXML1.WriteElementString("cpfResp", cpfResp)
            xmlXML1.WriteElementString("telefone", telefone)
            xmlXML1.WriteElementString("email", email)
            xmlXML1.WriteEndElement()
            xmlXML1.WriteStartElement("infoFech")
            xmlXML1.WriteElementString("evtServTm", evtServTm)
            xmlXML1.WriteElementString("evtServPr", evtServPr)
            xmlXML1.WriteElementString("evtAssDespRec", evtAssDespRec)
            xmlXML1.WriteElementString("evtAssDespRep", evtAssDespRep)
            xmlXML1.WriteElementString("evtComProd", evtComProd)
            xmlXML1.WriteElementString("evtCPRB", evtCPRB)
            xmlXML1.WriteElementString("evtAquis", evtAquis)
            ' compSemMovto is written only when it is not blank, matching SalvaR2099, which stores
            ' a blank value as NULL.
            If compSemMovto.Trim.Length <> 0 Then
                xmlXML1.WriteElementString("compSemMovto", compSemMovto)
            End If

            ' These three calls close infoFech, evtFechaEvPer and Reinf, in that order.
            xmlXML1.WriteEndElement()
            xmlXML1.WriteEndElement()
            xmlXML1.WriteEndElement()
            xmlXML1.Close()

            Dim myNFEEnvia As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            myNFEEnvia.GerarXMLEnvioLoteAssincronoAssinado(Nome, NomeReal, ID)
            ' XMLEvt takes the file text after GerarXMLEnvioLoteAssincronoAssinado has run.
            ' SalvaR2099 must come after this call for the saved row to carry the generated XML.
            XMLEvt = File.ReadAllText(NomeReal)
            Return True

        Catch ex As System.Exception

            GeraR2099XML = False
            Throw New System.Exception("Mensagem: " & ex.Message)

        End Try

    End Function

End Class
