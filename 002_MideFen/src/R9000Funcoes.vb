' Manages exclusion events stored in table R9000REINF, where a record is identified by ID together
' with CaixaEntrada. The public fields carry one event's values between the methods.
' BuscaRegistroIDR9000 loads them from a stored row. GeraR9000XML writes them as an evtExclusao
' XML file, passes that file to the Reinf helper and reads the resulting text into XMLEvt.
' SalvaR9000 replaces the stored row with the current field values. The database methods share one
' OleDb connection, command and reader, so ConnectionStringCENTRALIZADOR must be set first and
' calls on one instance should not overlap.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Xml
Imports System.IO
Imports System.Math
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail
Imports System.Data.OleDb

Public Class R9000Funcoes

    ''' <summary>
    ''' Used only to render perApur as a SQL date literal inside the insert built by SalvaR9000.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' Reused by every call; each method sets the connection string, opens the connection and
    ''' closes it again in its Finally block.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    Private cmd As New OleDb.OleDbCommand
    Private objTran As OleDb.OleDbTransaction
    Public DataSet As New DataSet
    Private dtAdapter As New OleDb.OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String
    Public Ano As String = ""
    Public Mes As String = ""
    Public ID As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public tpEvento As String = ""
    Public nrRecEvt As String = ""
    Public MensagemErro As String = ""
    Public Usuario As String = ""
    Public XMLEvt As String = ""

    Public Sub BuscaRegistroIDR9000()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select * FROM R9000REINF"
            SQL += " where ID = ?"
            SQL += " and CaixaEntrada = ?"
            SQL += " order by ID desc "

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, so parameters must be added in the order
            ' they appear in the SQL; a Nothing field is sent as an empty string.
            cmd.Parameters.AddWithValue("?", If(ID, ""))
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            RS = cmd.ExecuteReader
            ' If several rows match, the fields end up holding the last row read. If no row
            ' matches, they keep whatever values they held before the call.
            Do While RS.Read
                perApur = RS.Item("perApur")
                tpInsc = RS.Item("tpInsc")
                nrInsc = RS.Item("nrInsc")
                tpEvento = RS.Item("tpEvento")
                nrRecEvt = RS.Item("nrRecEvt")
                XMLEvt = RS.Item("XMLEvt").ToString
                Ano = RS.Item("Ano").ToString
                Mes = RS.Item("Mes").ToString
            Loop

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next five-digit ID as text, for example "00042".
    ''' </summary>
    Public Function BuscaUltimoIDR9000()

        Try

            BuscaUltimoIDR9000 = ""

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            ' SQL Server converts the last five characters of the top ID to a number before adding
            ' 1. For example, "00041" gives 42, and PadLeft below turns it into "00042". A null ID
            ' becomes '' + 1, which is 1.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R9000REINF order by ID desc "

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            RS = cmd.ExecuteReader
            Do While RS.Read
                BuscaUltimoIDR9000 = RS.Item("NovoID").ToString.PadLeft(5, "0"c)
            Loop

            ' An empty table returns no row, so numbering starts at "00001".
            If BuscaUltimoIDR9000.ToString = "" Then
                BuscaUltimoIDR9000 = "00001"
            End If

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function


    Public Function SalvaR9000()

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' The delete and the insert run in one transaction, so saving an existing ID replaces
            ' its row instead of adding a second one.
            SQL = "delete R9000REINF "
            SQL += "where ID = ?"
            SQL += " and CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", If(ID, ""))
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            cmd.ExecuteNonQuery()

            SQL = "INSERT INTO R9000REINF ("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "CaixaEntrada, "
            SQL += "ID, "
            SQL += "perApur, "
            SQL += "tpInsc, "
            SQL += "nrInsc,"
            SQL += "tpEvento, "
            SQL += "nrRecEvt,"
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt"
            SQL += ") values ( "

            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            ' perApur is embedded as SQL text rather than bound, so this position has no parameter
            ' in the list added below.
            SQL += Funcoes.SQLDate(perApur, "S", "smalldatetime") & ","
            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            SQL += "GETDATE(),"
            SQL += "?)"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Ano and Mes come from the current date, not from perApur or the loaded row.
            ' Re-saving a loaded record therefore overwrites them with today's year and month.
            cmd.Parameters.AddWithValue("?", CStr(Date.Now.Year))
            cmd.Parameters.AddWithValue("?", CStr(Date.Now.Month))
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            cmd.Parameters.AddWithValue("?", If(ID, ""))
            cmd.Parameters.AddWithValue("?", If(tpInsc, ""))
            cmd.Parameters.AddWithValue("?", If(nrInsc, ""))
            cmd.Parameters.AddWithValue("?", If(tpEvento, ""))
            cmd.Parameters.AddWithValue("?", If(nrRecEvt, ""))
            cmd.Parameters.AddWithValue("?", If(Usuario, ""))
            cmd.Parameters.AddWithValue("?", If(XMLEvt, ""))
            cmd.ExecuteNonQuery()
            objTran.Commit()

            ' The function returns True only here; on any failure it throws instead of returning
            ' False.
            SalvaR9000 = True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' The Finally block also runs after a successful Commit. After Commit the
            ' transaction's Connection is Nothing, so Rollback runs only when the commit was not
            ' reached.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            objTran = Nothing
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    Public Function GeraR9000XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)

        ' Both paths name the same file, so the Reinf helper's output is written to, and later
        ' read back from, the file that was just generated.
        Dim arquivoxml As String = MySettingsPathNFeXML & "\Reinf_eve_R9000.xml"
        Dim strpathsignedfile As String = MySettingsPathNFeXML & "\Reinf_eve_R9000.xml"
        GeraR9000XML = True

        '===========================================================================================
        Try

            ' Passing Nothing as the encoding makes the writer produce UTF-8 without an encoding
            ' attribute in the declaration.
            Dim xw As New Xml.XmlTextWriter(arquivoxml, Nothing)
            xw.WriteStartDocument()

            '-------- Tags de Identificação --------------------------'
            xw.WriteStartElement("Reinf")
            xw.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtExclusao/v2_01_02")

            xw.WriteStartElement("evtExclusao")
            ' The element id is the text "ID" followed by the class's ID field.
            xw.WriteAttributeString("id", "ID" & ID)

            xw.WriteStartElement("ideEvento")
            xw.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            xw.WriteElementString("procEmi", "1")
            xw.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            xw.WriteEndElement() 'Grupo da tag <ideEvento>

            xw.WriteStartElement("ideContri")
            xw.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written; a shorter value is written
            ' whole.
            xw.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            xw.WriteEndElement() 'Grupo da tag <ideContri>

            '-------------------------------'
            xw.WriteStartElement("infoExclusao")

            xw.WriteElementString("tpEvento", tpEvento)
            xw.WriteElementString("nrRecEvt", nrRecEvt)
            xw.WriteElementString("perApur", perApur)

            xw.WriteEndElement() 'Grupo da tag <infoExclusao>

            '-------- Fim das Tags de Identificação ------------------'


            xw.WriteEndElement()
            ' Closes the evtExclusao element and then the root Reinf element.
            xw.WriteEndElement()
            ' The writer must be closed so the file is complete before it is handed to the Reinf
            ' helper.
            xw.Close()

            Dim objReinf As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            objReinf.GerarXMLEnvioLoteAssincronoAssinado(arquivoxml, strpathsignedfile, ID)

            ' XMLEvt now holds the file contents returned by the helper, ready to be stored by
            ' SalvaR9000.
            XMLEvt = File.ReadAllText(strpathsignedfile)

            GeraR9000XML = True

        Catch ex As Exception
            ' Callers see the exception rather than a False result.
            GeraR9000XML = False
            Throw New Exception("Mensagem: " & ex.Message)
        End Try


    End Function


End Class
