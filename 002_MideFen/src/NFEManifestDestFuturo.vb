' Produces a text report of the document keys that one inbox's distribution query returned, and
' records the log row for that query, using T-SQL against the database in the constructor's second
' connection string. The constructor only stores settings and binds the shared command to the
' connection. Each public method opens that connection if it is closed, builds its SQL as
' concatenated text in the shared SQL field, and runs it through the shared command. The
' connection is closed again in Finally, and any error is rethrown with a database-warning prefix.
' Because the connection, command and reader are instance fields, calls on one instance must not
' overlap.
Imports System.Data.OleDb

Imports System.Xml.Serialization

Imports MideFen.Utilidades

Partial Public Class NFEManifestDestFuturo

    ''' <summary>
    ''' Helper whose aspas function wraps every text value placed into the SQL strings below.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection shared by every method; it is opened at the start of each call and closed in
    ''' its Finally block.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    Private cmd As New OleDb.OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDb.OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String = ""

    Public UltNSURecRetornoProcessado As String = ""

    Dim Centralizador As String = ""
    ''' <summary>
    ''' Inbox identifier that filters the report query, keys the log rows and selects the
    ''' TORROREXCaixaEntrada row to update.
    ''' </summary>
    Dim CaixaEntrada As String = ""
    Dim vUF As String = ""
    Dim TSPED As String = ""

    'Atribuídas ao contrustor
    Dim MySettingsConnectionStringDB2 As String = ""
    Dim MySettingsConnectionStringDB As String = ""
    Dim MySettingsUsuarioLogin As String = ""

    Dim MySettingsPathNFeWSDL As String = ""
    Dim MySettingsPathNFeXML As String = ""
    Dim MySettingsCertificadoSerial As String = ""


    Public Sub New(
                    _Centralizador As String,
                    _CaixaEntrada As String,
                    _vUF As String,
                    _MySettingsConnectionStringDB2 As String,
                    _MySettingsConnectionStringDB As String,
                    _MySettingsUsuarioLogin As String,
                    _MySettingsPathNFeWSDL As String,
                    _MySettingsPathNFeXML As String,
                    _MySettingsCertificadoSerial As String,
                    _TSPED As String
                    )

        'Centralizador
        Centralizador = _Centralizador
        CaixaEntrada = _CaixaEntrada
        vUF = _vUF

        MySettingsConnectionStringDB2 = _MySettingsConnectionStringDB2
        MySettingsConnectionStringDB = _MySettingsConnectionStringDB
        MySettingsUsuarioLogin = _MySettingsUsuarioLogin

        MySettingsPathNFeWSDL = _MySettingsPathNFeWSDL
        MySettingsPathNFeXML = _MySettingsPathNFeXML
        MySettingsCertificadoSerial = _MySettingsCertificadoSerial

        TSPED = _TSPED


        ' The connection is not opened here, so constructing the object does not touch the
        ' database.
        DB.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = DB

    End Sub

    ''' <summary>
    ''' ConteudoFinal is cleared first, so a query with no rows leaves the caller an empty string
    ''' rather than stale text.
    ''' </summary>
    Public Sub VisualizarChavesRetornadosConsulta(ByRef ConteudoFinal As String, DataHoraConsulta As String)

        ConteudoFinal = ""

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim Conteudo As String = ""

            SQL = "select l.ChaveAcessoNFE, l.LocalNSU, l.LocalSchema, l.TipoConteudo,"
            ' Each event column yields the row's own NSU when it equals the NSU that d recorded
            ' for that event, and 0 otherwise. With the LEFT JOIN and no matching d row, every
            ' comparison is against NULL, so all flags become 0 and Novo becomes 'N'.
            SQL &= " Confirmacao     = case when l.LocalNSU     = d.ConfirmacaoNSU      then l.LocalNSU else 0 end, "
            SQL &= " Desconhecimento = case when l.LocalNSU     = d.DesconhecimentoNSU  then l.LocalNSU else 0 end, "
            SQL &= " NaoRealizadaNSU = case when l.LocalNSU     = d.NaoRealizadaNSU     then l.LocalNSU else 0 end, "
            SQL &= " CienciaNSU      = case when l.LocalNSU     = d.CienciaNSU          then l.LocalNSU else 0 end, "
            SQL &= " CancelamentoNSU = case when l.LocalNSU     = d.CancelamentoNSU     then l.LocalNSU else 0 end,  "
            SQL &= " Novo            = case when l.LocalNSU     = d.NSU                 then 'S'    else 'N' end"

            SQL &= " from RFDNFEConsultaDestNSU l with (NOLOCK)"

            SQL &= " LEFT JOIN RFDNFEConsultaDest d with (NOLOCK)"
            SQL &= " ON ( d.CaixaEntrada = l.CaixaEntrada AND d.ChaveAcessoNFE = l.ChaveAcessoNFE )"

            'Linha por caixa de entrada
            SQL += " where l.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' DataHoraConsulta is parsed with CDate and rewritten to the second in the same format
            ' GravarNFEConsultaDestLOG uses. A text that cannot be parsed throws and is reported
            ' through the Catch below.
            SQL += " and  l.DataHoraConsulta = " & Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss"))

            SQL &= " order by l.LocalNSU"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            Do While RS.Read()

                Conteudo += RS("ChaveAcessoNFE")

                Conteudo += Space(1) + "|"
                ' Val turns a non-numeric NSU into 0, and the format pads it to 15 digits, for
                ' example 123 becomes 000000000000123.
                Conteudo += Space(1) + Format(Val(RS("LocalNSU").ToString.Trim), "000000000000000")

                Conteudo += Space(1) + "|"
                Conteudo += Space(5) + RS("Novo").ToString.Trim
                Conteudo += Space(4) + "|"

                ' Five spaces, a mark and four spaces make a 10-character cell that lines up under
                ' the 10-wide Confirm. header. A nonzero flag prints X, and zero prints a blank.
                Conteudo += Space(5) & IIf(Val(RS("Confirmacao").ToString.Trim) <> 0, "X", Space(1))
                Conteudo += Space(4) + "|"

                Conteudo += Space(5) & IIf(Val(RS("Desconhecimento").ToString.Trim) <> 0, "X", Space(1))
                Conteudo += Space(4) + "|"

                Conteudo += Space(5) & IIf(Val(RS("NaoRealizadaNSU").ToString.Trim) <> 0, "X", Space(1))
                Conteudo += Space(4) + "|"

                ' Here four leading spaces are used because the Ciencia and Cancel. header columns
                ' are only 9 characters wide.
                Conteudo += Space(4) & IIf(Val(RS("CienciaNSU").ToString.Trim) <> 0, "X", Space(1))
                Conteudo += Space(4) + "|"

                Conteudo += Space(4) & IIf(Val(RS("CancelamentoNSU").ToString.Trim) <> 0, "X", Space(1))
                Conteudo += Space(4) + "|"

                Conteudo += RS("LocalSchema").ToString.Trim

                Conteudo += vbNewLine

            Loop
            RS.Close()

            ' The three header lines are added only when at least one row was read.
            If Conteudo.Trim.Length <> 0 Then
                ConteudoFinal += "=============================================+=================+==========+==========+==========+==========+=========+=========+============" + vbNewLine
                ConteudoFinal += "Chave Acesso NFE                             +      NSU        + Inclusao + Confirm. + Desconh. + N.Realiz + Ciencia + Cancel. + LocalSchema" + vbNewLine
                ConteudoFinal += "=============================================+=================+==========+==========+==========+==========+=========+=========+============" + vbNewLine
                ConteudoFinal += Conteudo
            End If

        Catch Err As Exception
            ' Only the message of the original exception is carried into the new one.
            Throw New Exception("Aviso do Banco de Dados: " & Err.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    'Novo formato
    Public Sub GravarNFEConsultaDestLOG(
        Acao As String,
        ultNSUEnv As String,
        DataHoraConsulta As String,
        AmbienteSubmetido As String,
        VersaoAplicProcessamento As String,
        versao As String,
        CodigoResposta As String,
        MensagemResposta As String,
        DataHoraResposta As String,
        UltNSURecRetornadoPelaSefaz As String,
        maxNSU As String,
        QtdeRet As String,
        UsuarioProcessamento As String)

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            If Acao = "I" Or Acao = "T" Then
                SQL = "insert RFDNFEConsultaDestLOG ("
                SQL += "CaixaEntrada,"
                SQL += "ultNSUEnv,"
                SQL += "DataHoraConsulta,"
                SQL += "AmbienteSubmetido,"
                SQL += "UsuarioProcessamento"
                SQL += ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                ' Numeric fields pass through Val, so an empty or non-numeric text is stored as 0.
                SQL &= Val(ultNSUEnv) & ","
                SQL &= Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss")) & ","
                SQL &= Funcoes.aspas(AmbienteSubmetido) & ","
                SQL &= Funcoes.aspas(UsuarioProcessamento) & ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            If Acao = "A" Or Acao = "T" Then
                SQL = "update RFDNFEConsultaDestLOG set "
                SQL &= "QtdeRet = " & Val(QtdeRet) & ","
                SQL &= "VersaoAplicProcessamento = " & Funcoes.aspas(VersaoAplicProcessamento) & ","
                SQL &= "versao = " & Funcoes.aspas(versao) & ","
                SQL &= "CodigoResposta = " & Funcoes.aspas(CodigoResposta) & ","
                SQL &= "MensagemResposta = " & Funcoes.aspas(MensagemResposta) & ","
                SQL &= "DataHoraResposta = " & Funcoes.aspas(Format(CDate(DataHoraResposta), "yyyy/MM/dd HH:mm:ss")) & ","
                SQL &= "UltNSURec = " & Val(UltNSURecRetornadoPelaSefaz) & ","
                SQL &= "maxNSU = " & Val(maxNSU)
                SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL &= " and DataHoraConsulta = " & Funcoes.aspas(Format(CDate(DataHoraConsulta), "yyyy/MM/dd HH:mm:ss"))
                SQL &= " and ultNSUEnv = " & Val(ultNSUEnv)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                'Vamala as variaves de controle para o proximo comando executado a partir desse ponto

                If Val(UltNSURecRetornadoPelaSefaz) <> 0 Then

                    ' Runs only when the service returned a nonzero NSU. The inbox's UltNSURec
                    ' advances to it, while a zero or unparseable value keeps the previous
                    ' position.
                    SQL = "update TORROREXCaixaEntrada set "
                    SQL &= "UltNSURec = " & Val(UltNSURecRetornadoPelaSefaz)
                    SQL &= " where Identificacao = " & Funcoes.aspas(CaixaEntrada)

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If

            End If

        Catch Err As Exception
            ' The insert and the updates run without the declared transaction, so a failure after
            ' the insert leaves the inserted row in place.
            Throw New Exception("Aviso do Banco de Dados: " & Err.Message)
        Finally
            ' Also runs after the error is rethrown, so the connection is not left open.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub


End Class ' Ends the Class.
