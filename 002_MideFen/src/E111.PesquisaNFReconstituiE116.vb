' Loads document and item data from the Buffer_C100 and Buffer_C800 staging tables, reads
' adjustment observations, and rebuilds the E116 records for origin screens 52, 53 and 54, 55, and
' 57. Every method opens the shared DB connection if it is closed, runs text SQL through cmd and
' RS, and closes the connection in Finally. PesquisaNF fills the document fields that
' PesquisaItemNF then uses as filters, so it has to run first for the same document. Each
' Reconstitui method deletes its origin's E116 rows, sums the period's values, and inserts one new
' E116 through a separate E111 instance only when that sum is positive. The lookup methods report
' errors in a message box and return False, while the rebuild methods rethrow.
Imports System.Data.OleDb

Partial Public Class E111
    ''' <summary>
    ''' Passed, with ConnectionStringCENTRALIZADOR and ConnectionStringSPED, to every helper object
    ''' and E111 instance that the rebuild methods create.
    ''' </summary>
    Dim ConnectionStringMYGASGER As String
    '
    '
    '
    '
    '
    '
    '
    Public Observacoes As String
    '
    '
    Public Function PesquisaNF() As Boolean
        PesquisaNF = False
        ' Characters 21 and 22 of CHV_DOC (Substring(20, 2)) choose the source: "55" reads
        ' Buffer_C100 by CHV_NFE, and any other value reads Buffer_C800 by CHV_CFE. A key shorter
        ' than 22 characters makes Substring throw, which lands in the general Catch, shows a
        ' message and returns False.
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            If CHV_DOC.Substring(20, 2) = "55" Then
                'PESQUISA NOTA
                SQL = " SELECT DISTINCT "
                SQL += " IND_EMIT,"
                SQL += " COD_SIT,"
                SQL += " IND_OPER,"
                SQL += " COD_PART,"
                SQL += " COD_MOD,"
                SQL += " SER,"
                SQL += " NUM_DOC,"
                SQL += " DT_DOC "
                SQL += " FROM  Buffer_C100"
                SQL += " WHERE CaixaEntrada=" & Funcoes.aspas(Me.CaixaEntrada)
                SQL += " AND   CHV_NFE=" & Funcoes.aspas(CHV_DOC)
            Else
                'PESQUISA NOTA CUPOM FISCAL
                SQL = " SELECT DISTINCT "
                ' The Buffer_C800 branch uses the name = expression alias form so the result has
                ' the same column names as the C100 branch: empty text for IND_EMIT, COD_SIT,
                ' COD_PART and SER, '1' for IND_OPER, '59' for COD_MOD, and NUM_CFE renamed to
                ' NUM_DOC. This lets the single reading block below serve both tables.
                SQL += " IND_EMIT ='',"
                SQL += " COD_SIT='',"
                SQL += " IND_OPER='1',"
                SQL += " COD_PART='',"
                SQL += " COD_MOD ='59',"
                SQL += " SER='',"
                SQL += " NUM_DOC = NUM_CFE,"
                SQL += " DT_DOC "
                SQL += " FROM  Buffer_C800"
                SQL += " WHERE CaixaEntrada=" & Funcoes.aspas(Me.CaixaEntrada)
                SQL += " AND   CHV_CFE=" & Funcoes.aspas(CHV_DOC)
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first row is read, and with several matching rows the query does not fix
            ' which one comes first. When no row matches, the document fields keep their previous
            ' values and the function returns False.
            If RS.Read Then
                PesquisaNF = True
                IND_EMIT = RS("IND_EMIT").ToString.Trim()
                COD_SIT = RS("COD_SIT").ToString.Trim()
                IND_OPER = RS("IND_OPER").ToString.Trim()
                COD_PART = RS("COD_PART").ToString.Trim()
                COD_MOD = RS("COD_MOD").ToString.Trim()
                SER = RS("SER").ToString.Trim()
                NUM_DOC = RS("NUM_DOC").ToString.Trim()
                DT_DOC = RS("DT_DOC").ToString.Trim()
            End If
            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch dbEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & dbEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex1 As Exception
            MsgBox(ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' The Finally repeats the closing so that the reader and the connection are also
            ' released when a query fails part way. On the normal path both checks find them
            ' already closed.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return PesquisaNF
    End Function
    '
    Public Function PesquisaItemNF() As Boolean
        PesquisaItemNF = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = " SELECT DISTINCT "
            SQL += " C170_COD_ITEM,"
            SQL += " C170_NUM_ITEM"
            SQL += " FROM  Buffer_C100"
            SQL += " WHERE CaixaEntrada=" & Funcoes.aspas(Me.CaixaEntrada)
            ' Each filter is added only when its field is non-empty. For example, SER "" and
            ' NUM_DOC "123" add only the NUM_DOC condition. A field that is Nothing makes Trim
            ' throw NullReferenceException, which the general Catch turns into a message and a
            ' False result.
            If SER.Trim.Length > 0 Then
                SQL += " AND   SER=" & Funcoes.aspas(SER)
            End If
            If NUM_DOC.Trim.Length > 0 Then
                SQL += " AND   NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            End If
            If DT_DOC.Trim.Length > 0 Then
                ' DT_DOC is parsed with CDate under the current culture and rewritten as
                ' yyyy/MM/dd for the comparison. Text that CDate cannot parse throws
                ' InvalidCastException, which is handled by the general Catch.
                SQL += " AND   DT_DOC=" & Funcoes.aspas(Format(CDate(DT_DOC), "yyyy/MM/dd"))
            End If
            If CHV_DOC.Trim.Length > 0 Then
                SQL += " AND   CHV_NFE=" & Funcoes.aspas(CHV_DOC)
            End If
            ' COD_ITEM is always a condition. When a row is found, it is overwritten with the
            ' trimmed value read back, together with NUM_ITEM.
            SQL += " AND   C170_COD_ITEM=" & Funcoes.aspas(COD_ITEM)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                PesquisaItemNF = True
                COD_ITEM = RS("C170_COD_ITEM").ToString.Trim()
                NUM_ITEM = RS("C170_NUM_ITEM").ToString.Trim()
            End If
            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch dbEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & dbEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex1 As Exception
            MsgBox(ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return PesquisaItemNF
    End Function
    '
    Public Function SelectRegistroE113Observacao(ByVal COD_AJ_APUR As String) As Boolean
        SelectRegistroE113Observacao = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = "SELECT * FROM TORROREXCodAjusteE111 (nolock)"
            SQL += " where COD_AJ_APUR = " & Funcoes.aspas(COD_AJ_APUR)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Observacoes is set only when a row exists, and with no row it keeps whatever it held
            ' before. The function still returns True in that case, so True means the query ran,
            ' not that an observation was found.
            If RS.Read Then
                Observacoes = RS("Observacao").ToString.Trim
            End If
            RS.Close()
            '
            SelectRegistroE113Observacao = True
        Catch dbEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & dbEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex1 As Exception
            MsgBox(ex1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return SelectRegistroE113Observacao
    End Function
    '
    Public Function ReconstituiRegistroE116OrigemTela52() As Boolean
        'BLOCO E - APURAÇÃO DO ICMS (FORA BR)...
        'ORIGEM DA TELA 52 = COMPENSAÇÃO DE ICMS (LUCRO DA ATIVIDADE (ANTIDUMPING - CNPJ ÚNICO) (FORA DO BRASIL))
        'Deletar o E116 antes de reconstituir

        'E111/ 0 005 0000000 0 000372,08 0 000020,45 INFR XXXX/XXXX PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX EMBARQUE XX.
        'E111/ 0 006 0000000 0 000095,18 0 000005,23 INFR XXXX/XXXX PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX PROTOCOLO CO
        'E111   006         0 000467,26				

        'E116/006/ 1409,17/7501/*PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX"
        Dim VL_OR As String = ""
        Dim TXT_COMPL As String
        Dim E111 As E111
        Dim Obs As ObservacoesAjustesE116Automaticos
        '
        ReconstituiRegistroE116OrigemTela52 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = "DELETE E116"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            ' Val turns ANO and MES into numbers so they go into the SQL unquoted, and non-numeric
            ' text gives 0.
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela = '52'"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Reconstituição do Registro E116
            SQL = "SELECT VL_OR=SUM(VL_ICMS) FROM C197 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela = '52'"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                ' SUM over no rows returns NULL, whose ToString is empty, so Val gives 0 and VL_OR
                ' ends up as zero. The comma is replaced before Val because Val stops at the first
                ' character it cannot read: "1409,17" would give 1409, while "1409.17" gives
                ' 1409.17, which is then formatted to two decimals.
                VL_OR = Format(Val(RS("VL_OR").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            ' Format follows the current culture, so VL_OR may carry a comma as its decimal
            ' separator, and the test below replaces it again before Val. A total of zero or less
            ' skips the insert, so the origin ends with no E116 for the period.
            RS.Close()
            '
            If Val(VL_OR.Trim.Replace(",", ".")) > 0 Then
                'Pesquisa Observação
                TXT_COMPL = ""
                ' The observation text for origin 52 comes from a helper built with the same
                ' connection strings and CaixaEntrada. Its Ano and Mes are set before the lookup.
                Obs = New ObservacoesAjustesE116Automaticos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With Obs
                    .Ano = Me.ANO
                    .Mes = Me.MES
                End With
                TXT_COMPL = Obs.RetornaObservacaoPorOrigemTela("52")
                '
                E111 = New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                ' A separate E111 instance carries the new record's values, so this object's own
                ' REG, OrigemTela and VL_OR fields are left unchanged. IncluirRegistroE116 writes
                ' the record with origin 52, COD_OR 006, COD_REC 7501 and the due date taken from
                ' this object.
                With E111
                    .REG = "116"
                    .OrigemTela = "52"
                    .MES = Me.MES
                    .ANO = Me.ANO
                    .COD_OR = "006"
                    .COD_REC = "7501"
                    .DT_VCTO = Me.DT_VCTO
                    .VL_OR = VL_OR
                    .TXT_COMPL = TXT_COMPL
                    .IncluirRegistroE116()
                End With
            End If
            '
            ReconstituiRegistroE116OrigemTela52 = True
        Catch dbEx As OleDbException
            ' Unlike the lookup methods, errors are rethrown as a plain Exception carrying the
            ' message, with the OleDbException text prefixed, so the caller gets the exception
            ' instead of False. Finally still closes the connection.
            Throw New Exception("Erro No Banco de Dados: " & dbEx.Message)
        Catch ex1 As Exception
            Throw New Exception(ex1.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '
    Public Function ReconstituiRegistroE116OrigemTela53e54() As Boolean
        'BLOCO E - APURAÇÃO DO ICMS (Lucro das Atividades locais para a atividade (Fora do Brasil))
        'ORIGEM DA TELA 53 OU 54 = Lucro das Atividades locais para a atividade (Fora do Brasil)
        'Deletar o E116 antes de reconstituir

        'E111/ 1 008 5501045 0 000003046,20 Embaraque NACIONAL SMGR - 5501045
        'E111/ 1 009 4600080 0 000060923,93 Embaraque NACIONAL SMDO - 4600080
        Dim VL_OR As String = ""
        Dim TXT_COMPL As String
        Dim E111 As E111
        Dim Obs As ObservacoesAjustesE116Automaticos
        '
        ReconstituiRegistroE116OrigemTela53e54 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = "DELETE E116"
            ' Only OrigemTela '54' rows are deleted because the rebuilt record is always stored
            ' with origin 54, even though the sum below covers the C197 rows of both 53 and 54.
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela = '54'"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Reconstituição do Registro E116
            SQL = "SELECT VL_OR=SUM(VL_ICMS) FROM C197 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela in ('53', '54')"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                VL_OR = Format(Val(RS("VL_OR").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            RS.Close()
            '
            If Val(VL_OR.Trim.Replace(",", ".")) > 0 Then
                'Pesquisa Observação
                TXT_COMPL = ""
                Obs = New ObservacoesAjustesE116Automaticos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With Obs
                    .Ano = Me.ANO
                    .Mes = Me.MES
                End With
                TXT_COMPL = Obs.RetornaObservacaoPorOrigemTela("54")
                '
                E111 = New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With E111
                    .REG = "116"
                    .OrigemTela = "54"
                    .MES = Me.MES
                    .ANO = Me.ANO
                    ' This origin inserts with COD_OR 000 and COD_REC 0272, while screens 52 and
                    ' 55 use 006 and 7501.
                    .COD_OR = "000"
                    .COD_REC = "0272"
                    .DT_VCTO = Me.DT_VCTO
                    .VL_OR = VL_OR
                    .TXT_COMPL = TXT_COMPL
                    .IncluirRegistroE116()
                End With
            End If
            '
            ReconstituiRegistroE116OrigemTela53e54 = True
        Catch dbEx As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & dbEx.Message)
        Catch ex1 As Exception
            Throw New Exception(ex1.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '
    Public Function ReconstituiRegistroE116OrigemTela55e56() As Boolean
        'BLOCO E - APURAÇÃO DO ICMS (Lucro da Atividade Antidumpings (no Brasil))
        'ORIGEM DA TELA = Lucro da Atividade Antidumpings (no Brasil)
        'Deletar o E116 antes de reconstituir

        'E111/ 0 003 0000000 0 000042,85 0 000002,36 INFR XXXX/XXXX PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX 61 8 - EXPORT
        'E111/ 0 004 0000000 0 000099,17 0 000005,45 INFR XXXX/XXXX PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX PROTOCOLO CO
        'E111   006         0 000147,741			

        'E116/006/42,85/7501/*PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX PROTOCOLO CONCEDENTE: XXXXXXXXXXX;  1110101
        'E116/006/99,17/7501/*PERÍODO DE APURAÇÃO XX/XX/XXXX A XX/XX/XXXX PROTOCOLO CONCEDENTE: XXXXXXXXXXX;  1110101
        Dim VL_OR As String = ""
        Dim TXT_COMPL As String
        Dim E111 As E111
        Dim Obs As ObservacoesAjustesE116Automaticos
        '
        ReconstituiRegistroE116OrigemTela55e56 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = "DELETE E116"
            ' Only origin 55 is deleted, summed and inserted, and the value 56 does not appear in
            ' any of the queries.
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela = '55'"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Reconstituição do Registro E116
            SQL = "SELECT VL_AJ_APUR=SUM(VL_AJ_APUR) FROM E111 (nolock)"
            ' The total here comes from VL_AJ_APUR of the period's E111 rows with origin 55, not
            ' from C197 as for screens 52, 53 and 54. The same rule applies: an empty sum becomes
            ' zero and causes no insert.
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela in ('55')"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                VL_OR = Format(Val(RS("VL_AJ_APUR").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            RS.Close()
            '
            If Val(VL_OR.Trim.Replace(",", ".")) > 0 Then
                'Pesquisa Observação
                TXT_COMPL = ""
                Obs = New ObservacoesAjustesE116Automaticos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With Obs
                    .Ano = Me.ANO
                    .Mes = Me.MES
                End With
                TXT_COMPL = Obs.RetornaObservacaoPorOrigemTela("55")
                '
                E111 = New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With E111
                    .REG = "116"
                    .OrigemTela = "55"
                    .MES = Me.MES
                    .ANO = Me.ANO
                    .COD_OR = "006"
                    .COD_REC = "7501"
                    .DT_VCTO = Me.DT_VCTO
                    .VL_OR = VL_OR
                    .TXT_COMPL = TXT_COMPL
                    .IncluirRegistroE116()
                End With
            End If
            '
            ReconstituiRegistroE116OrigemTela55e56 = True
        Catch dbEx As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & dbEx.Message)
        Catch ex1 As Exception
            Throw New Exception(ex1.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '
    Public Function ReconstituiRegistroE116OrigemTela57() As Boolean
        'BLOCO E - APURAÇÃO DO ICMS (Importação de Encomenda pelas ECT)
        'ORIGEM DA TELA = Importação de Encomenda pelas ECT
        'Deletar o E116 antes de reconstituir

        'SOMAR OS 3 E111

        'E111/ 3 143         0 000147,741			

        'E116/090/147,74/0744/IMPORTAÇÃO DE ENCOMENDA PELAS ECT.
        Dim VL_OR As String = ""
        Dim TXT_COMPL As String
        ' E115 is a second E111 instance, used only to remove the period's E115 record.
        Dim E115 As E111, E111 As E111
        Dim Obs As ObservacoesAjustesE116Automaticos
        '
        ReconstituiRegistroE116OrigemTela57 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            SQL = "DELETE E116"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela = '57'"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Reconstituição do Registro E116
            SQL = "SELECT VL_AJ_APUR=SUM(VL_AJ_APUR) FROM E111 (nolock)"
            ' Sums the E111 rows with origin 57 for the period. For example, adjustments whose
            ' VL_AJ_APUR add up to 147.74 give VL_OR "147.74", or "147,74" under a comma-decimal
            ' culture.
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
            SQL += " AND ANO=" & Val(Me.ANO)
            SQL += " AND MES=" & Val(Me.MES)
            SQL += " AND OrigemTela in ('57')"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                VL_OR = Format(Val(RS("VL_AJ_APUR").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            RS.Close()
            '
            If Val(VL_OR.Trim.Replace(",", ".")) > 0 Then
                'Pesquisa Observação
                TXT_COMPL = ""
                Obs = New ObservacoesAjustesE116Automaticos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With Obs
                    .Ano = Me.ANO
                    .Mes = Me.MES
                End With
                TXT_COMPL = Obs.RetornaObservacaoPorOrigemTela("57")
                '
                E111 = New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                With E111
                    .REG = "116"
                    .OrigemTela = "57"
                    .MES = Me.MES
                    .ANO = Me.ANO
                    ' Origin 57 inserts with COD_OR 090 and COD_REC 0744.
                    .COD_OR = "090"
                    .COD_REC = "0744"
                    .DT_VCTO = Me.DT_VCTO
                    .VL_OR = VL_OR
                    .TXT_COMPL = TXT_COMPL
                    .IncluirRegistroE116()
                End With
                'Deletar o E115
                E115 = New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada)
                ' The E115 removal for COD_INF_ADIC RJ000005 runs only after a positive total has
                ' produced an E116. When the total is zero or less, the period's E115 is left as
                ' it was. The removal is keyed by the MES and ANO set here, not by OrigemTela.
                With E115
                    .REG = "115"
                    .MES = Me.MES
                    .ANO = Me.ANO
                    .COD_INF_ADIC = "RJ000005"
                    .ExcluirRegistroE115()
                End With
                'Fim do Deletar do E115
            End If
            '
            ReconstituiRegistroE116OrigemTela57 = True
        Catch dbEx As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & dbEx.Message)
        Catch ex1 As Exception
            Throw New Exception(ex1.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '
End Class
