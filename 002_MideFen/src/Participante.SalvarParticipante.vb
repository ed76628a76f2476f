Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class Participante

    ''' <summary>
    ''' Saves one participant keyed by CnpjCpf. When UF is not "EX", it first fills in whichever of
    ''' Cidade or CodigoCidade is missing from TORROREXMunicipio. It then inserts a new row or
    ''' updates the existing one, and passes every value to SalvarParticipanteNovoLog with event "I"
    ''' or "A". It returns True or throws; no path returns False. The six Optional parameters
    ''' default to "N" or "", so callers that omit them get those values in both the insert and the
    ''' update.
    ''' </summary>
    Function SalvarParticipante(ByVal Origem As String,
                                ByVal Referencia As String,
                                ByVal CnpjCpf As String,
                                ByVal RazaoSocial As String,
                                ByVal Endereco As String,
                                ByVal Nro As String,
                                ByVal Complemento As String,
                                ByVal Bairro As String,
                                ByVal CodigoCidade As String,
                                ByVal Cidade As String,
                                ByVal CodigoPais As String,
                                ByVal Pais As String,
                                ByVal Cep As String,
                                ByVal UF As String,
                                ByVal Telefone As String,
                                ByVal email As String,
                                ByVal IE As String,
                                ByVal InscricaoMunicipal As String,
                                ByVal Suframa As String,
                                ByVal Ativ39ICMS As String,
                                ByVal RegimePISCOFINS As String,
                                ByVal ConsiderarDesconto As String,
                                ByVal ConsiderarFreteSegDespesas As String,
                                ByVal RegimeTributario As String,
                                ByVal FlagPossuiBenef As String,
                                ByVal FlagPossuiBenef44989 As String,
                                ByVal FlagPossuiBenef38398 As String,
                                ByVal FlagIgnorarConvenio34 As String,
                                ByVal FlagNaoPossuiReduc As String,
                                ByVal FlagNaoPossuiReducST As String,
                                ByVal FlagCaixaEntradaNaoPossuiReduc As String,
                                ByVal FlagListaBranca As String,
                                ByVal SIMEI As String,
                                ByVal ALIQ_SN As String,
                                ByVal ContaContabil As String,
                                ByVal CodigoServico As String,
                                ByVal CodigoServicoSP As String,
                                ByVal tpServicoREINF As String,
                                ByVal CPFProdutorRural As String,
                                ByVal UltimaOrigemInformacao As String,
                                ByVal OptanteSimplesSublimiteReceitaBruta As String,
                                ByVal TermoDeAcordo As String,
                                ByVal ProdutorRuralRecolhimentoFunrural As String,
                                ByVal DeduzirICMSdePisConfinsParticipante As String,
                                Optional ByVal CPRB As String = "N",
                                Optional ByVal DataInicioCPRB As String = "",
                                Optional ByVal DataFIMCPRB As String = "",
                                Optional ByVal FlagPossuiBenef36453_04 As String = "N",
                                Optional ByVal FlagPossuiBenef47437_20 As String = "N",
                                Optional ByVal FlagPossuiBenef35418_04 As String = "N"
                                ) As Boolean
        ' Set to "I" on the insert branch or "A" on the update branch before
        ' SalvarParticipanteNovoLog is called; the log call receives it as its first argument.
        Dim Evento As String = ""
        ' Every path that does not throw sets this to True, so a False result never reaches the
        ' caller; failures arrive as exceptions instead.
        Dim gravado As Boolean = False

        ' Only the exact empty string skips the work. The function returns True without opening
        ' the connection, and nothing is written or logged. A CnpjCpf made only of spaces does not
        ' match here and goes on to the database.
        If CnpjCpf = "" Then
            ' Treated as success, so callers that loop over many participants are not stopped by
            ' rows that have no document number.
            gravado = True
        Else
            Try
                ''------------------------------------------------------------------
                ''Preenchendo Parametros do Objeto cujo Proprietario é Municipio
                ''
                DB.ConnectionString = ConnectionStringSPED
                ' The connection is opened only when closed, but the Finally block closes it
                ' whenever it is open. A connection the caller had already opened is therefore
                ' closed when this function returns.
                If DB.State = ConnectionState.Closed Then DB.Open()
                ''
                ''Se não for Exterior, validar o municipio
                ''
                If UF <> "EX" Then
                    ' Name and code are resolved in this order. A given code fills in a missing
                    ' name first, so the name search below runs only when the code itself is
                    ' blank. If both are blank, the first query searches for an empty code, and
                    ' the error below is raised unless a row matches.
                    If Cidade.Trim.Length = 0 Then
                        SQL = "select NomeCidade = Cidade from TORROREXMunicipio where codigo = " & aspas(CodigoCidade)
                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader
                        ' Only the first row read is used; any further matches are ignored.
                        If RS.Read Then Cidade = RS("NomeCidade").ToString.Trim
                        RS.Close()
                    End If
                    ' Looks up the code by name, ignoring case and a fixed set of accents. The
                    ' same eleven accented letters (Ú Ã Â Á Ó Ô Õ Í Ç É Ê) are replaced on both
                    ' sides. For example, "São Paulo" becomes "SAO PAULO" here and matches a
                    ' stored "SÃO PAULO" after the SQL replaces. Accented letters outside that
                    ' set, such as À or Ü, are compared as they are and can prevent a match.
                    If CodigoCidade.Trim.Length = 0 Then
                        ' Both replace chains must list the same characters. If a letter is added
                        ' on only one side, names containing it stop matching.
                        SQL = "select Codigo from TORROREXMunicipio where replace(replace(replace(replace(replace(replace(replace(replace(replace(replace(replace(upper(cidade), 'Ú', 'U'), 'Ã', 'A'), 'Â', 'A'), 'Á', 'A'), 'Ó', 'O'), 'Ô', 'O'), 'Õ', 'O'), 'Í', 'I'), 'Ç', 'C'), 'É', 'E'), 'Ê', 'E') = " & aspas(Cidade.ToString.ToUpper.Replace("Ã", "A").Replace("Â", "A").Replace("Á", "A").Replace("Ó", "O").Replace("Ô", "O").Replace("Õ", "O").Replace("Í", "I").Replace("Ç", "C").Replace("É", "E").Replace("Ê", "E").Replace("Ú", "U"))
                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader
                        ' If several cities share the normalized name, the first row returned
                        ' supplies the code.
                        If RS.Read Then CodigoCidade = RS("codigo").ToString.Trim
                        RS.Close()
                    End If
                    ' Raised inside the Try, so the generic Catch below rewraps it. The caller
                    ' sees "Mensagem: Código ou Nome de Cidade não Encontrado." followed by a line
                    ' break and "Participante não Cadastrado.". Nothing has been written at this
                    ' point. Participants with UF "EX" never reach this check and may be saved
                    ' with empty city fields.
                    If Cidade.Trim = "" Or CodigoCidade.Trim = "" Then Throw New Exception("Código ou Nome de Cidade não Encontrado." & vbCrLf & "Participante não Cadastrado.")
                End If
                ''------------------------------------------------------------------
                ''
                ''Verificar se Existe, Senão ihserir
                ''
                SQL = "SELECT 1 from Participante (nolock)"
                ' (nolock) reads without waiting on locks held by other sessions. The result only
                ' decides between the INSERT and UPDATE branches below.
                SQL = SQL & " WHERE CnpjCpf = " & aspas(CnpjCpf)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Dim Encontrado As Boolean
                ' True when at least one row has this CnpjCpf; the number of matching rows is not
                ' counted.
                Encontrado = RS.Read
                RS.Close()

                If Not Encontrado Then
                    ''
                    ''Insert
                    ''
                    SQL = "INSERT INTO Participante ("
                    ' The column list and the VALUES list each have 49 entries, and they are
                    ' matched by position. A new column must be added at the same position in both
                    ' lists, or values land in the wrong columns.
                    SQL = SQL & "CnpjCpf,"
                    SQL = SQL & "RazaoSocial,"
                    SQL = SQL & "Endereco,"
                    SQL = SQL & "Nro,"
                    SQL = SQL & "Complemento,"
                    SQL = SQL & "Bairro,"
                    SQL = SQL & "CodigoCidade,"
                    SQL = SQL & "Cidade,"
                    SQL = SQL & "CodigoPais,"
                    SQL = SQL & "Pais,"
                    SQL = SQL & "CEP,"
                    SQL = SQL & "UF,"
                    SQL = SQL & "Telefone,"
                    SQL = SQL & "email,"
                    SQL = SQL & "IE,"
                    SQL = SQL & "InscricaoMunicipal,"
                    SQL = SQL & "Suframa,"
                    SQL = SQL & "DataInclusao,"
                    SQL = SQL & "Ativ39ICMS,"
                    SQL = SQL & "RegimePISCOFINS,"
                    SQL = SQL & "ConsiderarDesconto,"
                    SQL = SQL & "ConsiderarFreteSegDespesas,"
                    SQL = SQL & "RegimeTributario,"
                    SQL = SQL & "ALIQ_SN,"
                    SQL = SQL & "ContaContabil,"
                    SQL = SQL & "CodigoServico,"
                    SQL = SQL & "CodigoServicoSP,"
                    SQL = SQL & "tpServicoREINF,"
                    SQL = SQL & "FlagPossuiBenef,"
                    SQL = SQL & "FlagPossuiBenef44989,"
                    SQL = SQL & "FlagPossuiBenef38398,"
                    SQL = SQL & "FlagIgnorarConvenio34,"
                    SQL = SQL & "FlagNaoPossuiReduc,"
                    SQL = SQL & "FlagNaoPossuiReducST,"
                    SQL = SQL & "FlagCaixaEntradaNaoPossuiReduc,"
                    SQL = SQL & "FlagListaBranca, "
                    SQL = SQL & "SIMEI, "
                    SQL = SQL & "CPRB, "
                    SQL = SQL & "DataInicioCPRB, "
                    SQL = SQL & "DataFIMCPRB, "
                    SQL = SQL & "CPFProdutorRural, "
                    SQL = SQL & "OptanteSimplesSublimiteReceitaBruta, "
                    SQL = SQL & "TermoDeAcordo, "
                    SQL = SQL & "ProdutorRuralRecolhimentoFunrural, "
                    SQL = SQL & "DeduzirICMSdePisConfinsParticipante, "
                    SQL = SQL & "UltimaOrigemInformacao,"
                    SQL = SQL & "FlagPossuiBenef36453_04,"
                    SQL = SQL & "FlagPossuiBenef47437_20,"
                    SQL = SQL & "FlagPossuiBenef35418_04"
                    SQL = SQL & ") VALUES ("
                    ' The same CnpjCpf string used in the existence check is stored here. It is
                    ' not trimmed or reformatted, so an existing row found later must match it
                    ' exactly.
                    SQL = SQL & aspas(CnpjCpf) & ","
                    ' Keeps at most the first 100 characters. For example, a 130-character name is
                    ' stored as characters 1 to 100. The UPDATE branch applies the same cut.
                    SQL = SQL & aspas(IIf(RazaoSocial.Length > 100, Mid(RazaoSocial, 1, 100), RazaoSocial)) & ","
                    SQL = SQL & aspas(Endereco) & ","
                    SQL = SQL & aspas(Nro) & ","
                    SQL = SQL & aspas(Complemento) & ","
                    SQL = SQL & aspas(Bairro) & ","
                    SQL = SQL & aspas(CodigoCidade) & ","
                    SQL = SQL & aspas(Cidade) & ","
                    ' Val turns the text into an unquoted number from its leading digits. "1058"
                    ' gives 1058, while "" or "BR" gives 0, so a missing country code is stored as
                    ' 0 rather than left empty.
                    SQL = SQL & Val(CodigoPais) & ","
                    SQL = SQL & aspas(Pais) & ","
                    SQL = SQL & aspas(Cep) & ","
                    SQL = SQL & aspas(UF) & ","
                    SQL = SQL & aspas(Telefone) & ","
                    SQL = SQL & aspas(email) & ","
                    SQL = SQL & aspas(IE) & ","
                    SQL = SQL & aspas(InscricaoMunicipal) & ","
                    SQL = SQL & aspas(Suframa) & ","
                    ' The inclusion date comes from the database server's clock through GETDATE(),
                    ' not from the client machine. The UPDATE branch never changes it.
                    SQL = SQL & "GETDATE()" & ","
                    SQL = SQL & aspas(Ativ39ICMS) & ","
                    SQL = SQL & aspas(RegimePISCOFINS) & ","
                    SQL = SQL & aspas(ConsiderarDesconto) & ","
                    SQL = SQL & aspas(ConsiderarFreteSegDespesas) & ","
                    SQL = SQL & aspas(RegimeTributario) & ","
                    ' SQLDecimal formats the rate for the SQL text. The UPDATE branch uses the
                    ' same call for ALIQ_SN, so both branches store it the same way.
                    SQL = SQL & SQLDecimal(ALIQ_SN) & ","
                    SQL = SQL & aspas(ContaContabil) & ","
                    SQL = SQL & aspas(CodigoServico) & ","
                    SQL = SQL & aspas(CodigoServicoSP) & ","
                    SQL = SQL & aspas(tpServicoREINF) & ","
                    SQL = SQL & aspas(FlagPossuiBenef) & ","
                    SQL = SQL & aspas(FlagPossuiBenef44989) & ","
                    SQL = SQL & aspas(FlagPossuiBenef38398) & ","
                    SQL = SQL & aspas(FlagIgnorarConvenio34) & ","
                    SQL = SQL & aspas(FlagNaoPossuiReduc) & ","
                    SQL = SQL & aspas(FlagNaoPossuiReducST) & ","
                    SQL = SQL & aspas(FlagCaixaEntradaNaoPossuiReduc) & ","
                    SQL = SQL & aspas(FlagListaBranca) & ","
                    SQL = SQL & aspas(SIMEI) & ","
                    SQL = SQL & aspas(CPRB) & ","
                    ' When the Optional date parameters are omitted, they arrive as "". Both dates
                    ' go through SQLDate with "S" and "smalldatetime", the same call the UPDATE
                    ' branch uses.
                    SQL = SQL & SQLDate(DataInicioCPRB, "S", "smalldatetime") & ","
                    SQL = SQL & SQLDate(DataFIMCPRB, "S", "smalldatetime") & ","
                    SQL = SQL & aspas(CPFProdutorRural) & ","
                    SQL = SQL & aspas(OptanteSimplesSublimiteReceitaBruta) & ","
                    SQL = SQL & aspas(TermoDeAcordo) & ","
                    SQL = SQL & aspas(ProdutorRuralRecolhimentoFunrural) & ","
                    SQL = SQL & aspas(DeduzirICMSdePisConfinsParticipante) & ","
                    SQL = SQL & aspas(UltimaOrigemInformacao) & ","
                    SQL = SQL & aspas(FlagPossuiBenef36453_04) & ","
                    SQL = SQL & aspas(FlagPossuiBenef47437_20) & ","
                    ' This last value has no trailing comma, because the closing parenthesis is
                    ' appended next.
                    SQL = SQL & aspas(FlagPossuiBenef35418_04)
                    SQL = SQL & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                    ' The insert branch logs only after ExecuteNonQuery has returned. A failed
                    ' INSERT throws first, so no "I" log call is made.
                    Evento = "I"
                    ' Arguments are positional and follow the log method's own order, not this
                    ' function's. For example, ALIQ_SN comes after DataFIMCPRB, and email comes
                    ' after DeduzirICMSdePisConfinsParticipante. Centralizador and CaixaEntrada
                    ' are taken from the instance rather than from parameters. When adding a
                    ' field, match the log method's signature.
                    SalvarParticipanteNovoLog(Evento,
                                              Origem,
                                              Referencia,
                                              CnpjCpf,
                                              RazaoSocial,
                                              Endereco,
                                              Nro,
                                              Complemento,
                                              Bairro,
                                              CodigoCidade,
                                              Cidade,
                                              CodigoPais,
                                              Pais,
                                              Cep,
                                              UF,
                                              Telefone,
                                              IE,
                                              InscricaoMunicipal,
                                              Suframa,
                                              Ativ39ICMS,
                                              RegimePISCOFINS,
                                              ConsiderarDesconto,
                                              ConsiderarFreteSegDespesas,
                                              RegimeTributario,
                                              FlagPossuiBenef,
                                              FlagPossuiBenef44989,
                                              FlagPossuiBenef38398,
                                              FlagIgnorarConvenio34,
                                              FlagNaoPossuiReduc,
                                              FlagNaoPossuiReducST,
                                              FlagCaixaEntradaNaoPossuiReduc,
                                              FlagListaBranca,
                                              SIMEI,
                                              CPRB,
                                              DataInicioCPRB,
                                              DataFIMCPRB,
                                              ALIQ_SN,
                                              ContaContabil,
                                              CodigoServico,
                                              CodigoServicoSP,
                                              tpServicoREINF,
                                              CPFProdutorRural,
                                              OptanteSimplesSublimiteReceitaBruta,
                                              TermoDeAcordo,
                                              ProdutorRuralRecolhimentoFunrural,
                                              DeduzirICMSdePisConfinsParticipante,
                                              email,
                                              FlagPossuiBenef36453_04,
                                              FlagPossuiBenef47437_20,
                                              FlagPossuiBenef35418_04,
                                              Me.Centralizador,
                                              Me.CaixaEntrada,
                                               UltimaOrigemInformacao
                                              )

                Else
                    ''Update
                    Evento = "A"
                    ' On the update branch the log call runs before the UPDATE is built and
                    ' executed. It still happens when the UPDATE later throws. It also receives
                    ' the full incoming values, including the fiscal fields that the UPDATE skips
                    ' when the origin does not contain "Cadastro".
                    SalvarParticipanteNovoLog(Evento,
                                              Origem,
                                              Referencia,
                                              CnpjCpf,
                                              RazaoSocial,
                                              Endereco,
                                              Nro,
                                              Complemento,
                                              Bairro,
                                              CodigoCidade,
                                              Cidade,
                                              CodigoPais,
                                              Pais,
                                              Cep,
                                              UF,
                                              Telefone,
                                              IE,
                                              InscricaoMunicipal,
                                              Suframa,
                                              Ativ39ICMS,
                                              RegimePISCOFINS,
                                              ConsiderarDesconto,
                                              ConsiderarFreteSegDespesas,
                                              RegimeTributario,
                                              FlagPossuiBenef,
                                              FlagPossuiBenef44989,
                                              FlagPossuiBenef38398,
                                              FlagIgnorarConvenio34,
                                              FlagNaoPossuiReduc,
                                              FlagNaoPossuiReducST,
                                              FlagCaixaEntradaNaoPossuiReduc,
                                              FlagListaBranca,
                                              SIMEI,
                                              CPRB,
                                              DataInicioCPRB,
                                              DataFIMCPRB,
                                              ALIQ_SN,
                                              ContaContabil,
                                              CodigoServico,
                                              CodigoServicoSP,
                                              tpServicoREINF,
                                              CPFProdutorRural,
                                              OptanteSimplesSublimiteReceitaBruta,
                                              TermoDeAcordo,
                                              ProdutorRuralRecolhimentoFunrural,
                                              DeduzirICMSdePisConfinsParticipante,
                                              email,
                                              FlagPossuiBenef36453_04,
                                              FlagPossuiBenef47437_20,
                                              FlagPossuiBenef35418_04,
                                              Me.Centralizador,
                                              Me.CaixaEntrada,
                                               UltimaOrigemInformacao
                                              )
                    ' Every fragment appended before the UltimaOrigemInformacao line ends with a
                    ' comma. That final assignment is always appended without one, so the SET list
                    ' is valid whichever optional fragments were included.
                    SQL = "UPDATE Participante SET "
                    ' RazaoSocial is always overwritten, truncated to 100 characters as in the
                    ' insert.
                    SQL = SQL & "RazaoSocial        = " & aspas(IIf(RazaoSocial.Length > 100, Mid(RazaoSocial, 1, 100), RazaoSocial)) & ","
                    ' Address, city, country, CEP, UF and phone are written only when non-blank
                    ' after trimming. Blank input keeps the stored value, so a partial source
                    ' cannot erase them.
                    If Endereco.Trim.Length > 0 Then SQL = SQL & "Endereco           = " & aspas(Endereco) & ","
                    If Nro.Trim.Length > 0 Then SQL = SQL & "Nro                = " & aspas(Nro) & ","
                    ' Complemento and IE (below) are overwritten unconditionally. A blank value
                    ' here clears what was stored.
                    SQL = SQL & "Complemento        = " & aspas(Complemento) & ","
                    If Bairro.Trim.Length > 0 Then SQL = SQL & "Bairro             = " & aspas(Bairro) & ","
                    ' Because the lookups above run first, a domestic participant reaches this
                    ' point with a non-blank code and name, and both columns are updated.
                    If CodigoCidade.Trim.Length > 0 Then SQL = SQL & "CodigoCidade       = " & aspas(CodigoCidade) & ","
                    If Cidade.Trim.Length > 0 Then SQL = SQL & "Cidade             = " & aspas(Cidade) & ","
                    ' A non-blank but non-numeric code such as "BR" still passes this check and is
                    ' written as 0 by Val.
                    If CodigoPais.Trim.Length > 0 Then SQL = SQL & "CodigoPais         = " & Val(CodigoPais) & ","
                    If Pais.Trim.Length > 0 Then SQL = SQL & "Pais               = " & aspas(Pais) & ","
                    If Cep.Trim.Length > 0 Then SQL = SQL & "CEP                = " & aspas(Cep) & ","
                    If UF.Trim.Length > 0 Then SQL = SQL & "UF                  = " & aspas(UF) & ","
                    If Telefone.Trim.Length > 0 Then SQL = SQL & "Telefone           = " & aspas(Telefone) & ","
                    ' IE is written even when blank, unlike the address fields above it.
                    SQL = SQL & "IE                 = " & aspas(IE) & ","

                    ' The fiscal and registration fields are replaced only when the origin text
                    ' contains "Cadastro". The match is a case-sensitive substring, so "Cadastro
                    ' Manual" matches and "cadastro" does not. For any other origin these columns
                    ' keep their stored values, although the insert branch always sets them.
                    If UltimaOrigemInformacao.IndexOf("Cadastro") >= 0 Then
                        ' Inside this block, blank values do overwrite stored ones. That includes
                        ' email, the flags, and the dates passed through SQLDate.
                        SQL = SQL & "InscricaoMunicipal = " & aspas(InscricaoMunicipal) & ","
                        SQL = SQL & "email            = " & aspas(email) & ","
                        SQL = SQL & "Suframa            = " & aspas(Suframa) & ","
                        SQL = SQL & "Ativ39ICMS         = " & aspas(Ativ39ICMS) & ","

                        SQL = SQL & "RegimePISCOFINS    = " & aspas(RegimePISCOFINS) & ","
                        SQL = SQL & "ConsiderarDesconto = " & aspas(ConsiderarDesconto) & ","
                        SQL = SQL & "ConsiderarFreteSegDespesas = " & aspas(ConsiderarFreteSegDespesas) & ","
                        SQL = SQL & "RegimeTributario   = " & aspas(RegimeTributario) & ","
                        SQL = SQL & "ALIQ_SN            = " & SQLDecimal(ALIQ_SN) & ","
                        SQL = SQL & "ContaContabil      = " & aspas(ContaContabil) & ","
                        SQL = SQL & "CodigoServico      = " & aspas(CodigoServico) & ","
                        SQL = SQL & "CodigoServicoSP      = " & aspas(CodigoServicoSP) & ","
                        SQL = SQL & "tpServicoREINF      = " & aspas(tpServicoREINF) & ","
                        SQL = SQL & "FlagPossuiBenef      = " & aspas(FlagPossuiBenef) & ","
                        SQL = SQL & "FlagPossuiBenef44989 = " & aspas(FlagPossuiBenef44989) & ","
                        SQL = SQL & "FlagPossuiBenef38398 = " & aspas(FlagPossuiBenef38398) & ","
                        SQL = SQL & "FlagIgnorarConvenio34 = " & aspas(FlagIgnorarConvenio34) & ","
                        SQL = SQL & "FlagNaoPossuiReduc      = " & aspas(FlagNaoPossuiReduc) & ","
                        SQL = SQL & "FlagNaoPossuiReducST      = " & aspas(FlagNaoPossuiReducST) & ","
                        SQL = SQL & "FlagCaixaEntradaNaoPossuiReduc = " & aspas(FlagCaixaEntradaNaoPossuiReduc) & ","
                        SQL = SQL & "FlagListaBranca      = " & aspas(FlagListaBranca) & ","
                        SQL = SQL & "SIMEI      = " & aspas(SIMEI) & ","
                        SQL = SQL & "CPRB      = " & aspas(CPRB) & ","
                        SQL = SQL & "DataInicioCPRB      = " & SQLDate(DataInicioCPRB, "S", "smalldatetime") & ","
                        SQL = SQL & "DataFIMCPRB      = " & SQLDate(DataFIMCPRB, "S", "smalldatetime") & ","
                        SQL = SQL & "CPFProdutorRural      = " & aspas(CPFProdutorRural) & ","
                        SQL = SQL & "OptanteSimplesSublimiteReceitaBruta      = " & aspas(OptanteSimplesSublimiteReceitaBruta) & ","
                        SQL = SQL & "TermoDeAcordo      = " & aspas(TermoDeAcordo) & ","
                        SQL = SQL & "ProdutorRuralRecolhimentoFunrural      = " & aspas(ProdutorRuralRecolhimentoFunrural) & ","
                        SQL = SQL & "DeduzirICMSdePisConfinsParticipante      = " & aspas(DeduzirICMSdePisConfinsParticipante) & ","
                        SQL = SQL & "FlagPossuiBenef36453_04      = " & aspas(FlagPossuiBenef36453_04) & ","
                        SQL = SQL & "FlagPossuiBenef47437_20      = " & aspas(FlagPossuiBenef47437_20) & ","
                        ' This fragment also ends with a comma; the UltimaOrigemInformacao
                        ' assignment that follows completes the list.
                        SQL = SQL & "FlagPossuiBenef35418_04      = " & aspas(FlagPossuiBenef35418_04) & ","
                    End If

                    ' Always written, so the record shows the last source that touched it even
                    ' when the fiscal block was skipped.
                    SQL = SQL & "UltimaOrigemInformacao = " & aspas(UltimaOrigemInformacao)
                    ' Updates every row whose CnpjCpf equals the given text exactly, the same
                    ' match used by the existence check.
                    SQL = SQL & " where CnpjCpf     = " & aspas(CnpjCpf)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If
                ' Reached only after the INSERT or UPDATE has executed without an exception.
                gravado = True
            Catch exBanco As OleDbException
                ' Database errors are rethrown as a plain Exception carrying only the message with
                ' this prefix; the OleDbException type and its details are not kept. An exception
                ' thrown from this Catch is not caught by the Catch below.
                Throw New Exception("Mensagem do Banco de Dados: " & exBanco.Message)
            Catch ex As Exception
                ' Every other error, including the city-not-found exception above, is rethrown as
                ' a plain Exception with the "Mensagem: " prefix.
                Throw New Exception("Mensagem: " & ex.Message)
            Finally
                ' Runs on success and on every exception. The connection is closed even if it was
                ' already open before the call.
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        End If
        ' Reached with True either when CnpjCpf was empty or after a successful write; all
        ' failures leave through the Catch blocks above.
        Return gravado
    End Function

End Class
