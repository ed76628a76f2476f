' Records an audit entry for a participant identified by CnpjCpf. SalvarParticipanteNovoLog loads
' the stored Participante rows with that key and compares their columns with the incoming
' arguments. It then writes one Participante_Log row that describes the differences. The
' description is a single pipe-separated string: first the origin, Centralizador and CaixaEntrada
' context, then a marker, then only the fields whose trimmed stored and new values differ. Address
' and contact fields are always compared, while fiscal and flag fields are compared only under the
' action rule inside the loop. The method uses DB, cmd and SQL, which are declared outside it, and
' reuses cmd first for the select and then for the insert.
Imports System.Data.OleDb

Partial Public Class Participante

    ''' <summary>
    ''' SalvarParticipanteNovoLog has parameters with this name and with CaixaEntrada, and they
    ''' shadow both fields inside it, so that method neither reads nor sets these fields.
    ''' </summary>
    Public Centralizador As String
    Public CaixaEntrada As String


    ''' <summary>
    ''' Returns True only after the log row has been inserted. Every string argument except
    ''' DeduzirICMSdePisConfinsParticipante and the four compared through the Trim function has
    ''' .Trim called on it, so passing Nothing for any of those throws, and the exception comes back
    ''' wrapped by the Catch blocks.
    ''' </summary>
    Public Function SalvarParticipanteNovoLog(Acao As String, Origem As String, Referencia As String, _
                                              CnpjCpf As String, _
                                              RazaoSocial As String, _
                                              Endereco As String, _
                                              Nro As String, _
                                              Complemento As String, _
                                              Bairro As String, _
                                              CodigoCidade As String, _
                                              Cidade As String, _
                                              CodigoPais As String, _
                                              Pais As String, _
                                              Cep As String, _
                                              UF As String, _
                                              Telefone As String, _
                                              IE As String, _
                                              InscricaoMunicipal As String, _
                                              Suframa As String, _
                                              Ativ39ICMS As String, _
                                              RegimePISCOFINS As String, _
                                              ConsiderarDesconto As String, _
                                              ConsiderarFreteSegDespesas As String, _
                                              RegimeTributario As String, _
                                              FlagPossuiBenef As String, _
                                              FlagPossuiBenef44989 As String, _
                                              FlagPossuiBenef38398 As String, _
                                              FlagIgnorarConvenio34 As String, _
                                              FlagNaoPossuiReduc As String, _
                                              FlagNaoPossuiReducST As String, _
                                              FlagCaixaEntradaNaoPossuiReduc As String, _
                                              FlagListaBranca As String, _
                                              SIMEI As String, _
                                              CPRB As String, _
                                              DataInicioCPRB As String, _
                                              DataFIMCPRB As String, _
                                              ALIQ_SN As String, _
                                              ContaContabil As String, _
                                              CodigoServico As String, _
                                              CodigoServicoSP As String, _
                                              tpServicoREINF As String, _
                                              CPFProdutorRural As String, _
                                              OptanteSimplesSublimiteReceitaBruta As String, _
                                              TermoDeAcordo As String, _
                                              ProdutorRuralRecolhimentoFunrural As String, _
                                              DeduzirICMSdePisConfinsParticipante As String, _
                                              email As String, _
                                              FlagPossuiBenef36453_04 As String, _
                                              FlagPossuiBenef47437_20 As String, _
                                              FlagPossuiBenef35418_04 As String, _
                                              Centralizador As String, _
                                              CaixaEntrada As String, _
                                              UltimaOrigemInformacao As String) As Boolean

        ' Stays False unless execution reaches the insert; every failure path throws instead of
        ' returning.
        Dim Result As Boolean = False

        Dim da As OleDbDataAdapter
        Dim SQLWhere As String
        Dim ds As DataSet
        Dim Contador As Integer
        Dim CamposSalvos As String
        Dim Coringa As String

        Try

            ' The connection is opened here so that Fill finds it open; a data adapter leaves a
            ' connection in the state it found it, so it is still open afterwards.
            If DB.State = ConnectionState.Closed Then
                Call DB.Open()
            End If

            SQLWhere = ""

            da = New OleDbDataAdapter
            ds = New DataSet
            Coringa = ""
            CamposSalvos = ""

            ' Every row with this CnpjCpf is loaded, and the loop compares each one. If there is
            ' no match, nothing is compared and the log contains only the context header.
            cmd.CommandText = "select * from Participante where CnpjCpf = " & Funcoes.aspas(CnpjCpf)
            da.SelectCommand = cmd
            ' The table name given here is the one that every comparison below uses to look up
            ' ds.Tables.
            da.Fill(ds, "Participante")

            ' The entry labelled UltimaOrigemInformacao records the Origem argument. The
            ' UltimaOrigemInformacao argument itself is read only in the action condition inside
            ' the loop.
            CamposSalvos &= "UltimaOrigemInformacao = " & Origem & " | "
            ' Because of parameter shadowing, these two values come from the arguments and not
            ' from the class fields.
            CamposSalvos &= "Centralizador que recebeu o XML = " & Centralizador & " | "
            CamposSalvos &= "CaixaEntrada que recebeu o XML = " & CaixaEntrada & " | "

            ' The marker separates the fixed context above from the list of changed fields that
            ' the loop appends.
            CamposSalvos &= "<Campos Alterados>>> = | "

            ' If more than one stored row shares the CnpjCpf, each row's differences are appended
            ' in turn, so the same field can appear more than once in the log text.
            For Contador = 0 To ds.Tables("Participante").Rows.Count - 1

                ' Each test trims both sides, and a DBNull column turns into an empty string
                ' through ToString, so a null column matches an empty or blank argument. For
                ' example, stored "A1  " against new " A1" logs nothing, while stored "10" against
                ' new "12" appends "Nro = 12 | ". The logged value is the untrimmed argument. Only
                ' RazaoSocial is shortened: a 130-character name is compared in full, but only its
                ' first 100 characters are logged.
                If ds.Tables("Participante").Rows(Contador).Item("RazaoSocial").ToString.Trim <> RazaoSocial.Trim Then CamposSalvos &= "RazaoSocial = " & IIf(RazaoSocial.Length > 100, Mid(RazaoSocial, 1, 100), RazaoSocial) & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Endereco").ToString.Trim <> Endereco.Trim Then CamposSalvos &= "Endereco = " & Endereco & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Nro").ToString.Trim <> Nro.Trim Then CamposSalvos &= "Nro = " & Nro & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Complemento").ToString.Trim <> Complemento.Trim Then CamposSalvos &= "Complemento = " & Complemento & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Bairro").ToString.Trim <> Bairro.Trim Then CamposSalvos &= "Bairro = " & Bairro & " | "
                If ds.Tables("Participante").Rows(Contador).Item("CodigoCidade").ToString.Trim <> CodigoCidade.Trim Then CamposSalvos &= "CodigoCidade = " & CodigoCidade & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Cidade").ToString.Trim <> Cidade.Trim Then CamposSalvos &= "Cidade = " & Cidade & " | "
                If ds.Tables("Participante").Rows(Contador).Item("CodigoPais").ToString.Trim <> CodigoPais.Trim Then CamposSalvos &= "CodigoPais = " & CodigoPais & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Pais").ToString.Trim <> Pais.Trim Then CamposSalvos &= "Pais = " & Pais & " | "
                If ds.Tables("Participante").Rows(Contador).Item("CEP").ToString.Trim <> Cep.Trim Then CamposSalvos &= "CEP = " & Cep & " | "
                If ds.Tables("Participante").Rows(Contador).Item("UF").ToString.Trim <> UF.Trim Then CamposSalvos &= "UF = " & UF & " | "
                If ds.Tables("Participante").Rows(Contador).Item("Telefone").ToString.Trim <> Telefone.Trim Then CamposSalvos &= "Telefone = " & Telefone & " | "
                If ds.Tables("Participante").Rows(Contador).Item("IE").ToString.Trim <> IE.Trim Then CamposSalvos &= "IE = " & IE & " | "
                ' Fiscal and flag columns are compared only when Acao is "I", or when Acao is "A"
                ' and UltimaOrigemInformacao contains "Cadastro" under a case-sensitive match.
                ' VB's Or and And evaluate both operands, so UltimaOrigemInformacao must not be
                ' Nothing even when Acao is "I".
                If Acao = "I" Or (Acao = "A" And UltimaOrigemInformacao.IndexOf("Cadastro") >= 0) Then
                    If ds.Tables("Participante").Rows(Contador).Item("InscricaoMunicipal").ToString.Trim <> InscricaoMunicipal.Trim Then CamposSalvos &= "InscricaoMunicipal = " & InscricaoMunicipal & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("email").ToString.Trim <> email.Trim Then CamposSalvos &= "email = " & email & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("Suframa").ToString.Trim <> Suframa.Trim Then CamposSalvos &= "Suframa = " & Suframa & " | "
                    ' The log label here is "Atividade" and not the column name, so searches of
                    ' the log text must use that label.
                    If ds.Tables("Participante").Rows(Contador).Item("Ativ39ICMS").ToString.Trim <> Ativ39ICMS.Trim Then CamposSalvos &= "Atividade = " & Ativ39ICMS & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("RegimePISCOFINS").ToString.Trim <> RegimePISCOFINS.Trim Then CamposSalvos &= "RegimePISCOFINS = " & RegimePISCOFINS & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("ConsiderarDesconto").ToString.Trim <> ConsiderarDesconto.Trim Then CamposSalvos &= "ConsiderarDesconto = " & ConsiderarDesconto & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("ConsiderarFreteSegDespesas").ToString.Trim <> ConsiderarFreteSegDespesas.Trim Then CamposSalvos &= "ConsiderarFreteSegDespesas = " & ConsiderarFreteSegDespesas & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("RegimeTributario").ToString.Trim <> RegimeTributario.Trim Then CamposSalvos &= "RegimeTributario = " & RegimeTributario & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("ALIQ_SN").ToString.Trim <> ALIQ_SN.Trim Then CamposSalvos &= "ALIQ_SN = " & ALIQ_SN & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("ContaContabil").ToString.Trim <> ContaContabil.Trim Then CamposSalvos &= "ContaContabil = " & ContaContabil & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("CodigoServico").ToString.Trim <> CodigoServico.Trim Then CamposSalvos &= "CodigoServico = " & CodigoServico & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("CodigoServicoSP").ToString.Trim <> CodigoServicoSP.Trim Then CamposSalvos &= "CodigoServicoSP = " & CodigoServicoSP & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("tpServicoREINF").ToString.Trim <> tpServicoREINF.Trim Then CamposSalvos &= "tpServicoREINF = " & tpServicoREINF & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef").ToString.Trim <> FlagPossuiBenef.Trim Then CamposSalvos &= "FlagPossuiBenef = " & FlagPossuiBenef & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef44989").ToString.Trim <> FlagPossuiBenef44989.Trim Then CamposSalvos &= "FlagPossuiBenef44989 = " & FlagPossuiBenef44989 & " | "
                    ' Unlike the neighbouring lines, the argument here goes through the VB Trim
                    ' function, which returns an empty string for Nothing. A Nothing value for
                    ' this flag, or for CPRB and its two dates below, therefore compares as empty
                    ' and does not throw.
                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef38398").ToString.Trim <> Trim(FlagPossuiBenef38398) Then CamposSalvos &= "FlagPossuiBenef38398 = " & FlagPossuiBenef38398 & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagIgnorarConvenio34").ToString.Trim <> FlagIgnorarConvenio34.Trim Then CamposSalvos &= "FlagIgnorarConvenio34 = " & FlagIgnorarConvenio34 & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("FlagNaoPossuiReduc").ToString.Trim <> FlagNaoPossuiReduc.Trim Then CamposSalvos &= "FlagNaoPossuiReduc = " & FlagNaoPossuiReduc & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagNaoPossuiReducST").ToString.Trim <> FlagNaoPossuiReducST.Trim Then CamposSalvos &= "FlagNaoPossuiReducST = " & FlagNaoPossuiReducST & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagCaixaEntradaNaoPossuiReduc").ToString.Trim <> FlagCaixaEntradaNaoPossuiReduc.Trim Then CamposSalvos &= "FlagCaixaEntradaNaoPossuiReduc = " & FlagCaixaEntradaNaoPossuiReduc & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("FlagListaBranca").ToString.Trim <> FlagListaBranca.Trim Then CamposSalvos &= "FlagListaBranca = " & FlagListaBranca & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("SIMEI").ToString.Trim <> SIMEI.Trim Then CamposSalvos &= "SIMEI = " & SIMEI & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("CPRB").ToString.Trim <> Trim(CPRB) Then CamposSalvos &= "CPRB = " & CPRB & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("DataInicioCPRB").ToString.Trim <> Trim(DataInicioCPRB) Then CamposSalvos &= "DataInicioCPRB = " & DataInicioCPRB & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("DataFIMCPRB").ToString.Trim <> Trim(DataFIMCPRB) Then CamposSalvos &= "DataFIMCPRB = " & DataFIMCPRB & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("CPFProdutorRural").ToString.Trim <> CPFProdutorRural.Trim Then CamposSalvos &= "CPFProdutorRural = " & CPFProdutorRural & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("OptanteSimplesSublimiteReceitaBruta").ToString.Trim <> OptanteSimplesSublimiteReceitaBruta.Trim Then CamposSalvos &= "OptanteSimplesSublimiteReceitaBruta = " & OptanteSimplesSublimiteReceitaBruta & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("TermoDeAcordo").ToString.Trim <> TermoDeAcordo.Trim Then CamposSalvos &= "TermoDeAcordo = " & TermoDeAcordo & " | "

                    If ds.Tables("Participante").Rows(Contador).Item("ProdutorRuralRecolhimentoFunrural").ToString.Trim <> ProdutorRuralRecolhimentoFunrural.Trim Then CamposSalvos &= "ProdutorRuralRecolhimentoFunrural = " & ProdutorRuralRecolhimentoFunrural & " | "

                    ' This guard is the only explicit Nothing check, so callers may omit this
                    ' argument. When it is Nothing, the column is skipped entirely rather than
                    ' being compared as empty.
                    If DeduzirICMSdePisConfinsParticipante IsNot Nothing Then
                        If ds.Tables("Participante").Rows(Contador).Item("DeduzirICMSdePisConfinsParticipante").ToString.Trim <> DeduzirICMSdePisConfinsParticipante.Trim Then CamposSalvos &= "DeduzirICMSdePisConfinsParticipante = " & DeduzirICMSdePisConfinsParticipante & " | "
                    End If

                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef36453_04").ToString.Trim <> FlagPossuiBenef36453_04.Trim Then CamposSalvos &= "FlagPossuiBenef36453_04 = " & FlagPossuiBenef36453_04 & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef47437_20").ToString.Trim <> FlagPossuiBenef47437_20.Trim Then CamposSalvos &= "FlagPossuiBenef47437_20 = " & FlagPossuiBenef47437_20 & " | "
                    If ds.Tables("Participante").Rows(Contador).Item("FlagPossuiBenef35418_04").ToString.Trim <> FlagPossuiBenef35418_04.Trim Then CamposSalvos &= "FlagPossuiBenef35418_04 = " & FlagPossuiBenef35418_04 & " | "

                End If

            Next

            ' The command about to run needs an open connection, so the connection is opened again
            ' if it has been closed since the select.
            If DB.State = ConnectionState.Closed Then
                Call DB.Open()
            End If
            If CamposSalvos.Trim.Length = 0 Then Exit Function


            ' The insert reuses the shared cmd object, replacing the select text that was set
            ' earlier. Every value is passed through Funcoes.aspas before it is concatenated into
            ' the statement.
            SQL = "INSERT INTO Participante_Log ("
            SQL &= "CNPJCPF,"
            SQL &= "Usuario,"
            SQL &= "DataHora,"
            SQL &= "CamposSalvos,"
            SQL &= "Acao,"
            SQL &= "Origem,"
            SQL &= "Referencia"
            SQL &= ") VALUES ("
            SQL &= Funcoes.aspas(CnpjCpf) & ","
            SQL &= Funcoes.aspas(MySettingsUsuarioLogin) & ","
            ' GETDATE() runs on the database server, so DataHora takes the server's clock and not
            ' the client's.
            SQL &= "GETDATE(),"
            SQL &= Funcoes.aspas(CamposSalvos) & ","
            SQL &= Funcoes.aspas(Acao) & ","
            SQL &= Funcoes.aspas(Origem) & ","
            SQL &= Funcoes.aspas(Referencia) & ")"

            cmd.CommandText = SQL
            ' ExecuteNonQuery raises an OleDbException if the insert fails, and the first Catch
            ' block then handles it.
            Dim SQLret As Integer = cmd.ExecuteNonQuery

            Result = True

        Catch ex As OleDbException

            ' Database errors are rethrown as a plain Exception whose text carries a prefix. Only
            ' the message text is kept, so callers cannot catch OleDbException from this method.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception

            ' Every other error, including NullReferenceException from a Nothing argument, is
            ' rethrown with the "Mensagem: " prefix and only its message.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try

        Return Result

    End Function


End Class
