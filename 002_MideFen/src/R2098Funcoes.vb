' Stores an R2098 record in the R2098REINF table and builds its XML. Callers fill the public
' fields and connection strings, then call GeraR2098XML. It writes an evtReabreEvPer document to
' disk, hands it to TORROREXReinfPrincipalFuncoes and loads the resulting file text into XMLEvt.
' SalvaR2098 then stores the fields together with XMLEvt. Both methods share the class-level
' connection and command, and each call opens and closes that connection itself.
Imports System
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

Public Class R2098Funcoes

    ''' <summary>
    ''' Each value passes through this helper's aspas or SQLDate before it is joined into the SQL
    ''' text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Together with ID, this picks the row that SalvaR2098 replaces. It is also passed on to
    ''' TORROREXReinfPrincipalFuncoes.
    ''' </summary>
    Public CaixaEntrada As String = ""

    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction

    Public DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter

    Dim SQL As String = ""

    Public ID As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public Usuario As String = ""
    ''' <summary>
    ''' GeraR2098XML fills this from the generated file and SalvaR2098 stores it, so it stays empty
    ''' until GeraR2098XML succeeds.
    ''' </summary>
    Public XMLEvt As String = ""

    Public Ano As String = ""
    Public Mes As String = ""

    ''' <summary>
    ''' Returns True once both statements have run and the transaction has committed. Any failure
    ''' reaches the caller as a new Exception, never as False.
    ''' </summary>
    Public Function SalvaR2098()
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction()
            cmd.Connection = DB
            cmd.Transaction = objTran
            ' Deleting first makes the save replace any row with the same ID and CaixaEntrada. A
            ' transaction wraps the two statements, so if the insert fails the earlier row is
            ' kept.
            SQL = "delete R2098REINF "
            SQL = SQL + "where ID = " & Funcoes.aspas(ID)
            SQL = SQL + " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            SQL = "INSERT INTO R2098REINF ("
            SQL = SQL + "Ano,"
            SQL = SQL + "Mes,"
            SQL = SQL + "CaixaEntrada, "
            SQL = SQL + "ID, "
            SQL = SQL + "perApur, "
            SQL = SQL + "tpInsc, "
            SQL = SQL + "nrInsc,"
            SQL = SQL + "Usuario,"
            SQL = SQL + "DataHoraCriacao,"
            SQL = SQL + "XMLEvt"
            SQL = SQL + ") values ( "

            ' The Ano and Mes columns take the year and month from this process's clock at save
            ' time, not from the Ano and Mes fields. CStr gives no padding, so month 3 is stored
            ' as "3".
            SQL = SQL & Funcoes.aspas(CStr(System.DateTime.Now.Year)) & ","
            SQL = SQL & Funcoes.aspas(CStr(System.DateTime.Now.Month)) & ","

            SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
            SQL = SQL & Funcoes.aspas(ID) & ","
            ' perApur is formatted by Funcoes.SQLDate for a smalldatetime column instead of being
            ' quoted with aspas.
            SQL = SQL + Funcoes.SQLDate(perApur, "S", "smalldatetime") + ","
            SQL = SQL & Funcoes.aspas(tpInsc) & ","
            SQL = SQL & Funcoes.aspas(nrInsc) & ","
            SQL = SQL & Funcoes.aspas(Usuario) & ","
            ' DataHoraCriacao comes from the database server's clock, while Ano and Mes come from
            ' this process's clock.
            SQL = SQL + "GETDATE(),"
            SQL = SQL & Funcoes.aspas(XMLEvt) & ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            objTran.Commit()

            Return True
        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' After Commit the transaction's Connection is Nothing, so this rollback runs only
            ' when an exception left the transaction uncommitted.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True on success. On failure the False assignment is followed by a throw, so callers
    ''' see either True or an exception.
    ''' </summary>
    Public Function GeraR2098XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)

        ' Nome and NomeReal are the same path, so the file read back after the send helper runs is
        ' the one written here. Each call overwrites it.
        Dim Nome As String = MySettingsPathNFeXML + "\Reinf_eve_R2098.xml"
        Dim NomeReal As String = MySettingsPathNFeXML + "\Reinf_eve_R2098.xml"

        GeraR2098XML = True
        Try

            'Gera XML
            Dim xmlXML1 As New XmlTextWriter(Nome, Nothing)

            xmlXML1.WriteStartDocument()
            ' The nesting is Reinf > evtReabreEvPer > ideEvento and ideContri. Each
            ' WriteEndElement closes the element opened most recently.
            xmlXML1.WriteStartElement("Reinf")
            xmlXML1.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evtReabreEvPer/v2_01_02")
            xmlXML1.WriteStartElement("evtReabreEvPer")
            ' The id attribute is "ID" followed by the ID field, so ID "00042" gives id="ID00042".
            xmlXML1.WriteAttributeString("id", "ID" + ID)
            xmlXML1.WriteStartElement("ideEvento")
            xmlXML1.WriteElementString("perApur", perApur)
            xmlXML1.WriteElementString("tpAmb", Reinv_var_tpAmb)
            xmlXML1.WriteElementString("procEmi", "1")
            xmlXML1.WriteElementString("verProc", Reinv_var_verProc)
            xmlXML1.WriteEndElement()
            xmlXML1.WriteStartElement("ideContri")
            xmlXML1.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written: "12345678000199" becomes
            ' "12345678", and a shorter value is written whole.
            xmlXML1.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            xmlXML1.WriteEndElement()
            xmlXML1.WriteEndElement()
            xmlXML1.WriteEndElement()
            xmlXML1.Close()

            Dim myNFEEnvia As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, Me.CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            myNFEEnvia.GerarXMLEnvioLoteAssincronoAssinado(Nome, NomeReal, ID)
            ' XMLEvt takes the file text after GerarXMLEnvioLoteAssincronoAssinado has run.
            ' SalvaR2098 must therefore be called after this method for the stored row to carry
            ' it.
            XMLEvt = File.ReadAllText(NomeReal)
            Return True

        Catch ex As System.Exception

            GeraR2098XML = False
            Throw New System.Exception("Mensagem: " & ex.Message)

        End Try

    End Function

End Class
