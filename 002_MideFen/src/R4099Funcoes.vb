' Keeps one R4099 record's closing data and contact data in public fields, and moves it between
' the R4099REINF table, the validation checks and a signed XML event file. Callers set the
' connection strings, CaixaEntrada and the key fields first. BuscaDadosContato and
' BuscaRegistroIDR4099 copy columns into those same fields, ValidaConteudo checks them, and
' SalvaR4099 writes them back. GeraR4099XML builds the event from the fields, passes the file to
' TORROREXReinfPrincipalFuncoes and keeps the result in XMLEvt. The database methods share one
' connection, command and reader, so calls on one instance must not overlap.
Imports RalvaNia
Imports System.Web.Services
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail
Public Class R4099Funcoes

    ''' <summary>
    ''' Helper whose aspas and SQLDate produce the value text joined into every SQL statement built
    ''' below.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Key that scopes most R4099REINF reads, deletes and inserts. ValidaConteudo compares only its
    ''' first 8 characters.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' Shared by every database method. Each method sets ConnectionString and opens the connection,
    ''' and its Finally closes it again, which keeps the connection closed between calls so the
    ''' string can be reassigned.
    ''' </summary>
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
    Public fechRet As String = ""
    ''' <summary>
    ''' ValidaConteudo only appends to this and never clears it, so a second call on the same
    ''' instance still sees earlier messages and returns False.
    ''' </summary>
    Public MensagemErro As String = ""
    Public Usuario As String = ""

    ''' <summary>
    ''' Holds the signed event text that GeraR4099XML reads back from disk and SalvaR4099 stores.
    ''' </summary>
    Public XMLEvt As String = ""

    ''' <summary>
    ''' Prefills the contact fields from the newest row by DataHoraCriacao. If the table is empty,
    ''' the fields keep their current values.
    ''' </summary>
    Public Sub BuscaDadosContato()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            ' Not filtered by CaixaEntrada, so the contact comes from whichever row in the table
            ' was saved last.
            SQL = "select top 1 nmResp, cpfResp, telefone, email from R4099REINF"
            SQL = SQL & " order by DataHoraCriacao desc"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                nmResp = RS("nmResp").ToString.Trim
                cpfResp = RS("cpfResp").ToString.Trim
                telefone = RS("telefone").ToString.Trim
                email = RS("email").ToString.Trim
            Loop
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns an Object holding True or False. The result is False whenever MensagemErro has any
    ''' text, including text left by earlier calls.
    ''' </summary>
    Public Function ValidaConteudo()
        Dim ok As Object = True
        If nmResp.Trim.Length = 0 Then
            MensagemErro += "O preenchimento do nome do responsável é obrigatório." & vbNewLine
        End If
        If cpfResp.Trim.Length = 0 Then
            MensagemErro += "O preenchimento do CPF do responsável é obrigatório." & vbNewLine
        End If
        If telefone.Trim.Length = 0 Then
            MensagemErro += "O preenchimento do telefone do responsável é obrigatório." & vbNewLine
        End If
        If email.Trim.Length = 0 Then
            MensagemErro += "O preenchimento do e-mail do responsável é obrigatório." & vbNewLine
        End If
        ' The pending-transmission check runs only when fechRet is "0".
        If fechRet = "0" Then
            Try
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                If DB.State = ConnectionState.Closed Then DB.Open()
                cmd.Connection = DB
                SQL = "select "
                SQL += "ID, "
                SQL += "Evento, "
                SQL += "DataHoraTransmissao, "
                SQL += "UsuarioTransmissao "
                SQL += "from REINFLogTransmissao "
                SQL += " where Ano = " & Funcoes.aspas(Ano)
                SQL += " and Mes = " & Funcoes.aspas(Mes)
                ' Matches on the first 8 characters only, so for example a stored "12345678ABC"
                ' matches a CaixaEntrada of "12345678XYZ".
                SQL += " and SUBSTRING(CaixaEntrada,1,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8))
                SQL += " and tpAmb = " & Funcoes.aspas(Diversos.Reinv_var_tpAmb)
                ' A row counts as pending when it has a protocol number and cdStatus is '1'. Each
                ' such row adds one message naming its event.
                SQL += " and (isnull(NumeroProtocolo,'') <> '' and cdStatus in ('1') )"
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Do While RS.Read
                    MensagemErro += "Evento " & RS("Evento").ToString.Trim & " ainda em Processamento, consulte o Status do Processamento do Lote." & vbNewLine
                Loop
                RS.Close()
            Catch ex As Exception
                Throw New Exception("Mensagem: " & ex.Message)
            Finally
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
            End Try
        End If

        If MensagemErro.Length > 0 Then
            ok = False
        End If

        Return ok
    End Function

    ''' <summary>
    ''' Loads the row for ID and CaixaEntrada into the fields. If there is no row, the fields are
    ''' left unchanged. If there are several rows, the last one read wins.
    ''' </summary>
    Public Sub BuscaRegistroIDR4099()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select * FROM R4099REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                perApur = RS("perApur")
                tpInsc = RS("tpInsc")
                nrInsc = RS("nrInsc")
                nmResp = RS("nmResp")
                cpfResp = RS("cpfResp")
                telefone = RS("telefone")
                email = RS("email")

                fechRet = RS("fechRet")

                ' XMLEvt, Ano and Mes go through ToString, while the fields above are assigned
                ' straight from the column values.
                XMLEvt = RS("XMLEvt").ToString

                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString
            Loop
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Returns the highest ID stored for this CaixaEntrada, left-padded with zeros to 5 characters,
    ''' for example "42" becomes "00042". Returns an empty string when there are no rows.
    ''' </summary>
    Public Function BuscaUltimoNumeroIDR4099()
        Dim index As Object
        Try
            index = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select top 1 isnull(ID,'') as NovoID FROM R4099REINF "
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                index = RS("NovoID").ToString.PadLeft(5, "0")
            Loop
            Exit Try
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return index
    End Function

    Public Function BuscaUltimoIDR4099()
        Dim proximoID As Object
        Try
            proximoID = ""
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            ' Takes the last 5 characters of the highest ID across all rows, whatever the
            ' CaixaEntrada, and adds 1. For example "00041" gives 42, which is padded to "00042".
            ' A null ID becomes '', which SQL Server converts to 0, giving 1.
            SQL = "select top 1 " & " RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R4099REINF order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                proximoID = RS("NovoID").ToString.PadLeft(5, "0")
            Loop
            ' No rows at all means no value was read, so numbering starts at "00001".
            If proximoID.ToString = "" Then
                proximoID = "00001"
            End If
            Exit Try
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return proximoID
    End Function

    ''' <summary>
    ''' Replaces the row for ID and CaixaEntrada by deleting and then inserting inside one
    ''' transaction, so either both steps apply or neither does. Returns True on success and
    ''' otherwise throws a wrapped exception.
    ''' </summary>
    Public Function SalvaR4099()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            SQL = "delete R4099REINF "
            SQL += "where ID = " & Funcoes.aspas(ID)
            SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "INSERT INTO R4099REINF ("
            SQL += "CaixaEntrada, "
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "ID, "
            SQL += "perApur, "
            SQL += "tpInsc, "
            SQL += "nrInsc,"
            SQL += "nmResp,"
            SQL += "cpfResp,"
            SQL += "telefone,"
            SQL += "email,"
            SQL += "fechRet,"
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt"
            SQL += ") values ( "
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(ID) & ","
            ' perApur is sent through SQLDate as a smalldatetime rather than through aspas like
            ' the other columns.
            SQL += Funcoes.SQLDate(perApur, "S", "smalldatetime") & ","
            SQL += Funcoes.aspas(tpInsc) & ","
            SQL += Funcoes.aspas(nrInsc) & ","
            SQL += Funcoes.aspas(nmResp) & ","
            SQL += Funcoes.aspas(cpfResp) & ","
            SQL += Funcoes.aspas(telefone) & ","
            SQL += Funcoes.aspas(email) & ","
            SQL += Funcoes.aspas(fechRet) & ","
            SQL += Funcoes.aspas(Usuario) & ","
            ' The server timestamp recorded here is the ordering key BuscaDadosContato uses to
            ' find the latest contact.
            SQL += "GETDATE(),"
            SQL += Funcoes.aspas(XMLEvt) & ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            objTran.Commit()

            Return True
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Runs after success as well as failure. After Commit, ADO.NET clears the
            ' transaction's Connection, so only an uncommitted transaction reaches Rollback.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If
            ' Detaches the finished transaction so the next command on the shared cmd does not
            ' carry it.
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes the unsigned event and the signed output to the same path, so the signed file
    ''' overwrites the input. Returns True or throws a wrapped exception.
    ''' </summary>
    Public Function GeraR4099XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)
        Dim MySettings As String = MySettingsPathNFeXML & "\Reinf_eve_R4099.xml"
        Dim nomearquivoLoteAssincronoAssinado As String = MySettingsPathNFeXML & "\Reinf_eve_R4099.xml"
        Dim ativar As Object = True
        Try
            'Geração do R4099 XML
            Dim writer As New XmlTextWriter(MySettings, Nothing)

            writer.WriteStartDocument()
            writer.WriteStartElement("Reinf")
            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt4099FechamentoDirf/v2_01_02")
            writer.WriteStartElement("evtFech")
            ' The event id is the stored ID with the prefix "ID", for example "ID00042".
            writer.WriteAttributeString("id", "ID" & ID)

            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("perApur", perApur)
            writer.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            writer.WriteElementString("procEmi", "1")
            writer.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            writer.WriteEndElement()

            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Only the first 8 characters of nrInsc go into the event.
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement()

            writer.WriteStartElement("ideRespInf")
            writer.WriteElementString("nmResp", nmResp)
            writer.WriteElementString("cpfResp", cpfResp)
            writer.WriteElementString("telefone", telefone)
            writer.WriteElementString("email", email)
            writer.WriteEndElement()

            writer.WriteStartElement("infoFech")
            writer.WriteElementString("fechRet", fechRet)
            writer.WriteEndElement()

            ' Closes evtFech first and then the Reinf root element.
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' Closing flushes the file to disk before the signing routine reads it from the same
            ' path.
            writer.Close()

            Dim reinfprincipal = New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            reinfprincipal.GerarXMLEnvioLoteAssincronoAssinado(MySettings, nomearquivoLoteAssincronoAssinado, ID)

            ' Loads the signed result into XMLEvt so that a later SalvaR4099 stores it with the
            ' row.
            XMLEvt = File.ReadAllText(nomearquivoLoteAssincronoAssinado)

            ativar = True

        Catch ex As Exception
            ativar = False
            Throw New Exception("Mensagem: " & ex.Message)
        End Try
        Return ativar

    End Function

End Class
