' Removes participant records and writes change-history rows for them into Participante_Log, using
' one shared OleDb connection (DB) and command (cmd) held as fields. ExcluirRegistro deletes the
' participant by CnpjCpf and then logs the deletion. SalvarParticipanteLog reads the stored row,
' compares it field by field with the values about to be saved, and logs only the differences.
' Both methods open DB if it is closed and close it in Finally, so each call leaves the connection
' closed. DB, cmd and Funcoes must be assigned before either method runs, and
' MySettingsUsuarioLogin supplies the user name written to every log row.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Partial Public Class Participante
    ''' <summary>
    ''' Every caller-supplied value that goes into the SQL text below is passed through
    ''' Funcoes.aspas first. The fixed literals in ExcluirRegistro's log insert are written inline
    ''' instead.
    ''' </summary>
    Dim Funcoes As TORROREXMonitorFuncoes
    Dim DB As System.Data.OleDb.OleDbConnection
    Dim cmd As System.Data.OleDb.OleDbCommand
    Public DataSet As DataSet
    ''' <summary>
    ''' Shared statement buffer for both methods. Each method rebuilds it from scratch before every
    ''' ExecuteNonQuery, so between calls it holds only the last statement run.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Only ExcluirRegistro copies this into DB.ConnectionString. SalvarParticipanteLog opens DB
    ''' with whatever connection string it already has.
    ''' </summary>
    Dim ConnectionStringSPED As String

    ''' <summary>
    ''' Read from the instance and written as Usuario in both log inserts, so it must be set before
    ''' either method is called.
    ''' </summary>
    Public MySettingsUsuarioLogin As String
    ''' <summary>
    ''' The methods here never read these public participant fields, because parameters with the
    ''' same names (CnpjCpf, RazaoSocial, ALIQ_SN, email and others) shadow them inside each method.
    ''' </summary>
    Public CnpjCpf As String
    Public RazaoSocial As String
    Public Endereco As String
    Public Nro As String
    Public Bairro As String
    Public Complemento As String
    Public Telefone As String
    Public CodigoCidade As String
    Public Cidade As String
    Public CodigoPais As String
    Public Pais As String
    Public CEP As String
    Public IE As String
    Public InscricaoMunicipal As String
    Public UF As String
    Public Suframa As String
    Public ALIQ_SN As String
    Public ContaContabil As String
    Public email As String
    Public RegimeTributario As String

    ''' <summary>
    ''' Deletes every Participante row with the given CnpjCpf and then appends one log row with Acao
    ''' 'E'. It returns True only if both statements ran without an exception.
    ''' </summary>
    Public Function ExcluirRegistro(ByVal CnpjCpf As String) As Boolean
        ' Stays False on any exception, because the only assignment to True is the last step
        ' inside Try.
        ExcluirRegistro = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The delete and the log insert are separate statements with no transaction. If the
            ' insert fails, the participant stays deleted, no log row exists and the result is
            ' False.
            SQL = "delete Participante "
            SQL = SQL + " where CnpjCpf = " & Funcoes.aspas(CnpjCpf)
            cmd.CommandText = SQL
            ' The affected-row count is ignored. A CnpjCpf that matches nothing still gets a
            ' deletion log row and a True result.
            cmd.ExecuteNonQuery()


            SQL = "INSERT INTO Participante_Log ("
            SQL = SQL & "CNPJCPF,"
            SQL = SQL & "Usuario,"
            SQL = SQL & "DataHora,"
            SQL = SQL & "CamposSalvos,"
            SQL = SQL & "Acao,"
            SQL = SQL & "Origem,"
            SQL = SQL & "Referencia"
            SQL = SQL & " )"
            ' INSERT ... SELECT maps values to the column list by position. The "Name =" prefixes
            ' in the select list are only column aliases, so reordering them without also
            ' reordering the column list would put values in the wrong columns.
            SQL = SQL & " select "
            SQL = SQL & " CNPJCPF = " & Funcoes.aspas(CnpjCpf) & ","
            SQL = SQL & " Usuario = " & Funcoes.aspas(Me.MySettingsUsuarioLogin) & ","
            ' The timestamp comes from the database server's clock, not the client machine.
            SQL = SQL & " DataHora = Getdate(),"
            SQL = SQL & " CamposSalvos = " & Funcoes.aspas("Participante excluído") & ","
            ' 'E' with origin 'TELA_PARTICIPANTE' marks a deletion. SalvarParticipanteLog writes
            ' 'I' with an empty origin for field changes.
            SQL = SQL & " Acao = 'E',"
            SQL = SQL & " Origem = 'TELA_PARTICIPANTE',"
            SQL = SQL & " Referencia = ''"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirRegistro = True

        Catch ex As OleDb.OleDbException
            ' Errors are shown in a message box instead of being thrown, so callers learn of a
            ' failure only from the False result. SalvarParticipanteLog rethrows instead.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success, on error and after a handled message box, so the shared connection
            ' is closed after every call.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Must be called before the new values are written to Participante, because it diffs them
    ''' against the row as currently stored. It returns True only when at least one field differs
    ''' and the log row was inserted. A participant with no stored row, or one whose values are all
    ''' unchanged, returns False without writing anything.
    ''' </summary>
    Public Function SalvarParticipanteLog(ByVal CnpjCpf As String, ByVal RazaoSocial As String, ByVal Endereco As String, ByVal Nro As String, ByVal Complemento As String, ByVal Bairro As String, ByVal CodigoCidade As String, ByVal Cidade As String, ByVal CodigoPais As String, ByVal Pais As String, ByVal Cep As String, ByVal UF As String, ByVal Telefone As String, _
                                          ByVal IE As String, ByVal InscricaoMunicipal As String, ByVal Suframa As String, ByVal Ativ39ICMS As String, ByVal RegimePISCOFINS As String, ByVal ConsiderarDesconto As String, ByVal ConsiderarFreteSegDespesas As String, ByVal RegimeTributario As String, _
                                          ByVal FlagPossuiBenef As String, FlagPossuiBenef44989 As String, FlagPossuiBenef38398 As String, FlagIgnorarConvenio34 As String, ByVal FlagNaoPossuiReduc As String, ByVal FlagNaoPossuiReducST As String, ByVal FlagListaBranca As String, ByVal SIMEI As String, ByVal CPRB As String, ByVal DataInicioCPRB As String, ByVal DataFIMCPRB As String, ByVal ALIQ_SN As String, ByVal ContaContabil As String, ByVal CodigoServico As String, ByVal CodigoServicoSP As String, ByVal tpServicoREINF As String, ByVal CPFProdutorRural As String, ByVal OptanteSimplesSublimiteReceitaBruta As String, _
                                          ByVal TermoDeAcordo As String, ByVal ProdutorRuralRecolhimentoFunrural As String, ByVal DeduzirICMSdePisConfinsParticipante As String, ByVal email As String, ByVal FlagPossuiBenef36453_04 As String, ByVal FlagPossuiBenef47437_20 As String, ByVal FlagPossuiBenef35418_04 As String) As Boolean
        ' False is also the result of the early exit when no field changed, so False alone does
        ' not separate "nothing to log" from a failure. Failures are thrown instead.
        SalvarParticipanteLog = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim SQLConsulta As String
            SQLConsulta = ""
            ' Local adapter and dataset hold the snapshot of the stored row used for the
            ' comparison. They are separate from the public DataSet field.
            Dim DataAdapter1 As New System.Data.OleDb.OleDbDataAdapter()
            Dim DataSet1 As New System.Data.DataSet


            Dim CamposAlterados As String
            Dim TipoEvento As String
            CamposAlterados = ""
            TipoEvento = ""

            'consultando 
            cmd.CommandText = "select * from Participante where CnpjCpf = " & Funcoes.aspas(CnpjCpf)
            DataAdapter1.SelectCommand = cmd
            ' Fill loads every row whose CnpjCpf matches. With zero rows the loop below never
            ' runs, CamposAlterados stays empty and the function exits without logging.
            DataAdapter1.Fill(DataSet1, "Participante")

            Dim X As Integer
            ' When several rows share the CnpjCpf, each row is compared in turn and its
            ' differences are appended, so the same field can appear more than once in the log
            ' text.
            For X = 0 To DataSet1.Tables("Participante").Rows.Count - 1
                ' Each check compares the stored column, converted with ToString and trimmed,
                ' against the trimmed new value. For example, stored "Recife " against new
                ' "Recife" is equal and not logged, while stored Nro "12" against new "13" appends
                ' "Nro = 13 | ". A database NULL converts to an empty string, so NULL against ""
                ' counts as unchanged.
                If DataSet1.Tables("Participante").Rows(X)("RazaoSocial").ToString().Trim() <> RazaoSocial.Trim() Then
                    ' Only RazaoSocial is cut to 100 characters, and only in the log text. A
                    ' 120-character name logs characters 1 to 100, while the comparison above
                    ' still uses the full value. Every other field is logged untrimmed and uncut.
                    CamposAlterados = CamposAlterados & "RazaoSocial = " & IIf(RazaoSocial.Length > 100, Mid(RazaoSocial, 1, 100), RazaoSocial) & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("Endereco").ToString().Trim() <> Endereco.Trim() Then
                    CamposAlterados = CamposAlterados & "Endereco = " & Endereco & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Nro").ToString().Trim() <> Nro.Trim() Then
                    CamposAlterados = CamposAlterados & "Nro = " & Nro & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Complemento").ToString().Trim() <> Complemento.Trim() Then
                    CamposAlterados = CamposAlterados & "Complemento = " & Complemento & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Bairro").ToString().Trim() <> Bairro.Trim() Then
                    CamposAlterados = CamposAlterados & "Bairro = " & Bairro & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CodigoCidade").ToString().Trim() <> CodigoCidade.Trim() Then
                    CamposAlterados = CamposAlterados & "CodigoCidade = " & CodigoCidade & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Cidade").ToString().Trim() <> Cidade.Trim() Then
                    CamposAlterados = CamposAlterados & "Cidade = " & Cidade & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CodigoPais").ToString().Trim() <> CodigoPais.Trim() Then
                    CamposAlterados = CamposAlterados & "CodigoPais = " & CodigoPais & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Pais").ToString().Trim() <> Pais.Trim() Then
                    CamposAlterados = CamposAlterados & "Pais = " & Pais & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CEP").ToString().Trim() <> Cep.Trim() Then
                    CamposAlterados = CamposAlterados & "CEP = " & Cep & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("UF").ToString().Trim() <> UF.Trim() Then
                    CamposAlterados = CamposAlterados & "UF = " & UF & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Telefone").ToString().Trim() <> Telefone.Trim() Then
                    CamposAlterados = CamposAlterados & "Telefone = " & Telefone & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("email").ToString().Trim() <> email.Trim() Then
                    CamposAlterados = CamposAlterados & "email = " & email & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("IE").ToString().Trim() <> IE.Trim() Then
                    CamposAlterados = CamposAlterados & "IE = " & IE & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("InscricaoMunicipal").ToString().Trim() <> InscricaoMunicipal.Trim() Then
                    CamposAlterados = CamposAlterados & "InscricaoMunicipal = " & InscricaoMunicipal & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Suframa").ToString().Trim() <> Suframa.Trim() Then
                    CamposAlterados = CamposAlterados & "Suframa = " & Suframa & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("Ativ39ICMS").ToString().Trim() <> Ativ39ICMS.Trim() Then
                    CamposAlterados = CamposAlterados & "Ativ39ICMS = " & Ativ39ICMS & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("RegimePISCOFINS").ToString().Trim() <> RegimePISCOFINS.Trim() Then
                    CamposAlterados = CamposAlterados & "RegimePISCOFINS = " & RegimePISCOFINS & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("ConsiderarDesconto").ToString().Trim() <> ConsiderarDesconto.Trim() Then
                    CamposAlterados = CamposAlterados & "ConsiderarDesconto = " & ConsiderarDesconto & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("ConsiderarFreteSegDespesas").ToString().Trim() <> ConsiderarFreteSegDespesas.Trim() Then
                    CamposAlterados = CamposAlterados & "ConsiderarFreteSegDespesas = " & ConsiderarFreteSegDespesas & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("RegimeTributario").ToString().Trim() <> RegimeTributario.Trim() Then
                    CamposAlterados = CamposAlterados & "RegimeTributario = " & RegimeTributario & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("ALIQ_SN").ToString().Trim() <> ALIQ_SN.Trim() Then
                    CamposAlterados = CamposAlterados & "ALIQ_SN = " & ALIQ_SN & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("ContaContabil").ToString().Trim() <> ContaContabil.Trim() Then
                    CamposAlterados = CamposAlterados & "ContaContabil = " & ContaContabil & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CodigoServico").ToString().Trim() <> CodigoServico.Trim() Then
                    CamposAlterados = CamposAlterados & "CodigoServico = " & CodigoServico & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CodigoServicoSP").ToString().Trim() <> CodigoServicoSP.Trim() Then
                    CamposAlterados = CamposAlterados & "CodigoServicoSP = " & CodigoServicoSP & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("tpServicoREINF").ToString().Trim() <> tpServicoREINF.Trim() Then
                    CamposAlterados = CamposAlterados & "tpServicoREINF = " & tpServicoREINF & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef").ToString().Trim() <> FlagPossuiBenef.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef = " & FlagPossuiBenef & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef44989").ToString().Trim() <> FlagPossuiBenef44989.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef44989 = " & FlagPossuiBenef44989 & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef38398").ToString().Trim() <> FlagPossuiBenef38398.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef38398 = " & FlagPossuiBenef38398 & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagIgnorarConvenio34").ToString().Trim() <> FlagIgnorarConvenio34.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagIgnorarConvenio34 = " & FlagIgnorarConvenio34 & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagNaoPossuiReduc").ToString().Trim() <> FlagNaoPossuiReduc.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagNaoPossuiReduc = " & FlagNaoPossuiReduc & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagNaoPossuiReducST").ToString().Trim() <> FlagNaoPossuiReducST.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagNaoPossuiReducST = " & FlagNaoPossuiReducST & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("FlagListaBranca").ToString().Trim() <> FlagListaBranca.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagListaBranca = " & FlagListaBranca & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("SIMEI").ToString().Trim() <> SIMEI.Trim() Then
                    CamposAlterados = CamposAlterados & "SIMEI = " & SIMEI & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("CPRB").ToString().Trim() <> CPRB.Trim() Then
                    CamposAlterados = CamposAlterados & "CPRB = " & CPRB & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("DataInicioCPRB").ToString().Trim() <> DataInicioCPRB.Trim() Then
                    CamposAlterados = CamposAlterados & "DataInicioCPRB = " & DataInicioCPRB & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("DataFIMCPRB").ToString().Trim() <> DataFIMCPRB.Trim() Then
                    CamposAlterados = CamposAlterados & "DataFIMCPRB = " & DataFIMCPRB & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("CPFProdutorRural").ToString().Trim() <> CPFProdutorRural.Trim() Then
                    CamposAlterados = CamposAlterados & "CPFProdutorRural = " & CPFProdutorRural & " | "
                End If
                If DataSet1.Tables("Participante").Rows(X)("OptanteSimplesSublimiteReceitaBruta").ToString().Trim() <> OptanteSimplesSublimiteReceitaBruta.Trim() Then
                    CamposAlterados = CamposAlterados & "OptanteSimplesSublimiteReceitaBruta = " & OptanteSimplesSublimiteReceitaBruta & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("TermoDeAcordo").ToString().Trim() <> TermoDeAcordo.Trim() Then
                    CamposAlterados = CamposAlterados & "TermoDeAcordo = " & TermoDeAcordo & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("ProdutorRuralRecolhimentoFunrural").ToString().Trim() <> ProdutorRuralRecolhimentoFunrural.Trim() Then
                    CamposAlterados = CamposAlterados & "ProdutorRuralRecolhimentoFunrural = " & ProdutorRuralRecolhimentoFunrural & " | "
                End If

                ' This is the only parameter that may be Nothing; in that case the field is
                ' skipped. A Nothing in any other parameter makes its Trim call throw, which
                ' reaches the caller as the wrapped exception from the generic Catch.
                If DeduzirICMSdePisConfinsParticipante IsNot Nothing Then
                    If DataSet1.Tables("Participante").Rows(X)("DeduzirICMSdePisConfinsParticipante").ToString().Trim() <> DeduzirICMSdePisConfinsParticipante.Trim() Then
                        CamposAlterados = CamposAlterados & "DeduzirICMSdePisConfinsParticipante = " & DeduzirICMSdePisConfinsParticipante & " | "
                    End If
                End If

                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef36453_04").ToString().Trim() <> FlagPossuiBenef36453_04.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef36453_04 = " & FlagPossuiBenef36453_04 & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef47437_20").ToString().Trim() <> FlagPossuiBenef47437_20.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef47437_20 = " & FlagPossuiBenef47437_20 & " | "
                End If

                If DataSet1.Tables("Participante").Rows(X)("FlagPossuiBenef35418_04").ToString().Trim() <> FlagPossuiBenef35418_04.Trim() Then
                    CamposAlterados = CamposAlterados & "FlagPossuiBenef35418_04 = " & FlagPossuiBenef35418_04 & " | "
                End If
            Next

            ' Makes sure the connection is open before the insert, whatever state the Fill left it
            ' in.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'salvando log da alteração
            If CamposAlterados.Trim.Length = 0 Then Exit Function


            ' Reached only when at least one difference was found. The Exit Function above returns
            ' False, and Finally still closes DB.
            SQL = "INSERT INTO Participante_Log ("
            SQL = SQL & "CNPJCPF,"
            SQL = SQL & "Usuario,"
            SQL = SQL & "DataHora,"
            SQL = SQL & "CamposSalvos,"
            SQL = SQL & "Acao,"
            SQL = SQL & "Origem,"
            SQL = SQL & "Referencia"
            SQL = SQL & ") VALUES ("
            SQL = SQL & Funcoes.aspas(CnpjCpf) & ","
            SQL = SQL & Funcoes.aspas(MySettingsUsuarioLogin) & ","
            SQL = SQL & "GETDATE(),"
            SQL = SQL & Funcoes.aspas(CamposAlterados) & ","
            ' Acao "I" and an empty Origem mark a field-change entry. Referencia receives the same
            ' change text as CamposSalvos.
            SQL = SQL & Funcoes.aspas("I") & ","
            SQL = SQL & Funcoes.aspas("") & ","
            SQL = SQL & Funcoes.aspas(CamposAlterados) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' True here means a log row was written for this CnpjCpf.
            SalvarParticipanteLog = True

        Catch ex As OleDb.OleDbException
            ' Errors are rethrown as a plain Exception with a message prefix, so the original
            ' OleDbException type is not available to callers, who must catch Exception.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Also runs after the early Exit Function and after a rethrow, so the connection is
            ' closed on every path.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

End Class
