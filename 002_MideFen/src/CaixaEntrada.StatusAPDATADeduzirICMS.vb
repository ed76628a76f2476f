Imports System.Data.OleDb
Imports DocumentFormat.OpenXml.Office2013.PowerPoint

Partial Public Class CaixaEntrada

    '08/08/2018 DEDUZIR ICMS DA BASE DO PIS/COFINS'

    '15/04/2019 Detalhar R1011


    Public Sub AtualizarStatusCaixaEntradaMyGasGer(ByVal MySettingsIDCentralizador As String, ByVal MySettingsIdentificacao As String, ByVal NovoStatus As String, ByVal MySettingsUsuarioLogin As String)

        ' Errors are not shown here but rethrown as plain Exception, so the caller must handle
        ' them. The outer Try covers opening DB2 and starting the transaction, before any
        ' transaction exists to roll back.
        Try

            ' DB2 is opened only when closed. Both Finally blocks close it again, so every call
            ' ends with DB2 closed.
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            ' The snapshot read, the status update and the log insert all run on cmd2 inside this
            ' one transaction. They are committed or rolled back together.
            Dim objTran2 As OleDbTransaction
            objTran2 = DB2.BeginTransaction()
            cmd2.Transaction = objTran2

            Try

                ' CreateLOG is a String assigned True, so it holds "True" until the snapshot read
                ' replaces it. If no row matches the key, "True" is the text written to the log.
                Dim CreateLOG As String
                CreateLOG = True

                ' Builds one column, Texto, holding the row's current settings as "NAME = value |
                ' " pairs, e.g. "STATUS = A | ECF = S | NF1 = N | ...". It is read before the
                ' update, so the log records the state as it was before the new status.
                SQL = "select	Texto =  "

                '25/10/20 quase não tinha texto nenhum com alteração, compara o antes X depois 
                SQL &= "   'STATUS = ' + c.Status + ' | '"

                ' Each flag shows 'N' when null. Status itself has no isnull, so under SQL
                ' Server's default null concatenation a null Status makes all of Texto null, and
                ' ToString then gives an empty log text.
                SQL &= " + 'ECF = ' + isnull(c.ECF,'N') + ' | '"
                SQL &= " + 'NF1 = ' + isnull(c.NF1,'N') + ' | '"
                SQL &= " + 'NFVC = ' + isnull(c.NFVC,'N') + ' | '"
                SQL &= " + 'NFE = ' + isnull(c.NFE,'N') + ' | '"
                SQL &= " + 'BAK = ' + isnull(c.BAK,'N') + ' | '"
                '18/08/20 não tinha o SPED
                SQL &= " + 'SPED = ' + isnull(c.SPED,'N') + ' | '"
                SQL &= " + 'PRD = ' + isnull(c.PRD,'N') + ' | '"
                SQL &= " + 'INTE = ' + isnull(c.INTE,'N') + ' | '"

                '23/06/2022 -foi encaixada aki no meio, mas na criação ficou no final
                SQL &= " + 'GGET = ' + isnull(c.GGET,'N') + ' | '"


                SQL &= " + 'GCD = ' + isnull(c.GCD,'N') + ' | '"
                '21/05/19 novos sistemas para enviar XML
                SQL &= " + 'SVC = ' + isnull(c.SVC,'N') + ' | '"
                SQL &= " + 'SVCICMS = ' + isnull(c.SVCICMS,'N') + ' | '"
                SQL &= " + 'RetSVC = ' + isnull(c.RetSVC,'N') + ' | '"
                SQL &= " + 'RetSVCICMS = ' + isnull(c.RetSVCICMS,'N') + ' | '"

                '19/03/2021 NFC
                SQL &= " + 'NFC = ' + isnull(c.NFC,'N') + ' | '" 'v55

                '07/06/2022 -faltava tsped na comparação
                SQL &= " + 'TSPED = ' + isnull(c.TSPED,'N') + ' | '"

                '16/08/2022 - coloquei aki o Interno
                SQL &= " + 'INTENATIV = ' + isnull(c.INTENATIV,'N') + ' | '"

                '07/11/2022
                SQL &= " + 'IMPC = ' + isnull(c.IMPC,'N') + ' | '"

                '13/11/2023 SPK
                SQL &= " + 'SPK = ' + isnull(c.SPK,'N') + ' | '"


                '31/10/19 DATAS DE INICIO DE ENVIO
                SQL &= " + 'DataInicioEnvioXML = ' + case when c.DataInicioEnvioXML is null then '' else  convert(varchar(10),c.DataInicioEnvioXML,103) end  + ' | '"

                ' Dates use style 103 (dd/mm/yyyy, e.g. 25/01/2023). A null date becomes an empty
                ' string, so the pair stays in the text with no value.
                SQL &= " + 'DataInicioEnvioECF = ' + case when c.DataInicioEnvioECF is null then '' else  convert(varchar(10),c.DataInicioEnvioECF,103) end  + ' | '"

                '25/01/23
                SQL &= " + 'DataInicioEnvioNFCSAT = ' + case when c.DataInicioEnvioNFCSAT is null then '' else  convert(varchar(10),c.DataInicioEnvioNFCSAT,103) end  + ' | '"


                '18/05/2021 MESES RETENCAO ECF
                SQL &= " + 'MesesRetencaoECF = ' + convert(varchar(2),isnull(c.MesesRetencaoECF,'60')) + ' | '"

                '26/01/20 quantidade contratada
                SQL &= " + 'QtdeLimiteXML = ' + convert(varchar(5),isnull(c.QtdeLimiteXML,0)) + ' | '"
                ' Limit counters print 0 when null and are converted to varchar(5) so they can be
                ' concatenated into the text.
                SQL &= " + 'QtdeLimiteECF = ' + convert(varchar(5),isnull(c.QtdeLimiteECF,0)) + ' | '"
                SQL &= " + 'QtdeLimiteProdutos = ' + convert(varchar(5),isnull(c.QtdeLimiteProdutos,0)) + ' | '"

                SQL &= " + 'QtdeLimiteNFCSAT = ' + convert(varchar(5),isnull(c.QtdeLimiteNFCSAT,0)) + ' | '"
                ' The last pair has no trailing " | ", so the text ends cleanly.
                SQL &= " + 'QtdeLimitePDV = ' + convert(varchar(5),isnull(c.QtdeLimitePDV,0)) "


                ' NOLOCK reads the row without taking shared locks, even though the command runs
                ' inside the transaction.
                SQL &= " from   TORROREXCaixaEntrada c (NOLOCK) "
                ' Centralizador plus Identificacao pick the row. The update and the log insert use
                ' the same pair, so all three statements touch one box.
                SQL += " WHERE  c.Centralizador = " & Funcoes.aspas(MySettingsIDCentralizador)
                SQL += " AND    c.Identificacao = " & Funcoes.aspas(MySettingsIdentificacao)

                cmd2.CommandText = SQL
                ' The reader must be closed before cmd2 runs the update on the same connection.
                RS = cmd2.ExecuteReader
                ' Only the first matching row is used for the snapshot.
                If RS.Read Then
                    CreateLOG = RS("Texto").ToString.Trim
                End If
                RS.Close()


                ' Only Status changes; every other column in the snapshot stays as read.
                SQL = "update TORROREXCaixaEntrada SET "
                SQL += " Status = " & Funcoes.aspas(NovoStatus)
                SQL += " WHERE Centralizador = " & Funcoes.aspas(MySettingsIDCentralizador)
                SQL += " AND Identificacao = " & Funcoes.aspas(MySettingsIdentificacao)

                cmd2.CommandText = SQL
                cmd2.ExecuteNonQuery()


                ' The log row stores the server time (GETDATE), the login and the pre-update
                ' snapshot text.
                SQL = " insert TORROREXCaixaEntrada_LOG ("
                SQL += " Centralizador,"
                SQL += " Identificacao,"
                SQL += " DataHora,"
                SQL += " Usuario,"
                SQL += " Texto"
                SQL += ") VALUES ("
                SQL += Funcoes.aspas(MySettingsIDCentralizador) & ","
                SQL += Funcoes.aspas(MySettingsIdentificacao) & ","
                SQL += " GETDATE(),"
                SQL += Funcoes.aspas(MySettingsUsuarioLogin) & ","



                SQL += Funcoes.aspas(CreateLOG)
                SQL += ")"
                cmd2.CommandText = SQL
                cmd2.ExecuteNonQuery()

                objTran2.Commit()

            Catch ex As OleDb.OleDbException

                ' Rolls back, then rethrows with the database prefix. The outer Catch Exception
                ' wraps it once more with the same message, so the caller sees "Erro No Banco de
                ' Dados: ..." a single time.
                If objTran2 IsNot Nothing Then objTran2.Rollback()
                Throw New Exception("Erro No Banco de Dados: " & ex.Message)

            Catch ex As Exception

                If objTran2 IsNot Nothing Then objTran2.Rollback()
                Throw New Exception(ex.Message)

            Finally
                If DB2.State = ConnectionState.Open Then DB2.Close()
            End Try

        Catch ex As OleDb.OleDbException
            ' This is reached only by failures in Open or BeginTransaction, since the inner
            ' handlers convert everything else to plain Exception.
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists active boxes with their APDATA code. With no EFDDeParaAPDATA row the code falls back
    ''' to the first three letters of Nome, e.g. Nome "Matriz" gives "Mat".
    ''' </summary>
    Public Sub PopulaGridCodigosAPDATA(ByRef DataGridView1 As DataGridView, ByVal GrupoEconomico As String, ByVal CaixaEntradaBaseRelacionaProdu As String)

        Try
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            SQL = " Select CaixaEntrada = Identificacao,Nome,CodigoAPDATA = Isnull(CodigoAPDATA,substring(nome,1,3))"
            SQL &= " from TORROREXCaixaEntrada e WITH (NOLOCK) "
            SQL &= " Left join EFDDeParaAPDATA d WITH (NOLOCK) "
            SQL &= " On ( Identificacao = CaixaEntrada )"

            ' A non-blank GrupoEconomico takes priority. A blank or all-space value, e.g. "  ",
            ' switches the filter to CaixaEntradaBaseRelacionaProdu instead.
            If GrupoEconomico.Trim.Length > 0 Then
                SQL &= " where GrupoEconomico =" & Funcoes.aspas(GrupoEconomico)
            Else
                SQL &= " where CaixaEntradaBaseRelacionaProdu = " & Funcoes.aspas(CaixaEntradaBaseRelacionaProdu)
            End If

            ' Only boxes with Status 'A' are listed.
            SQL &= " and e.Status = 'A'"
            SQL &= " order by  Nome,Identificacao"


            cmd2.CommandText = SQL
            dtAdapter.SelectCommand = cmd2
            ' Rows go into the shared DataSet table "Tabela", which the grid then binds through
            ' DataMember.
            dtAdapter.Fill(DataSet, "Tabela")

            If DB2.State = ConnectionState.Open Then DB2.Close()

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDbException
            ' Errors are shown in a message box and not rethrown; the grid keeps its previous
            ' binding.
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Saves every grid row's code. Returns True only when all rows are written and committed, and
    ''' False after any error, which is reported by message box.
    ''' </summary>
    Public Function AtualizaCodigosAPDATATA(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal UsuarioLogin As String) As Boolean

        Dim Ret As Boolean = False

        Try
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            ' objTran2 here is the class-level transaction, not a local one. All rows are saved in
            ' one transaction, so a failure on any row undoes the rows before it.
            objTran2 = DB2.BeginTransaction()
            cmd2.Transaction = objTran2

            For i As Integer = 0 To DataGridView1.Rows.Count - 1

                ' Deleting before inserting replaces the mapping, so each CaixaEntrada ends with
                ' exactly one EFDDeParaAPDATA row however many existed before.
                SQL = "delete EFDDeParaAPDATA"
                SQL &= " where CaixaEntrada = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim)
                cmd2.CommandText = SQL
                cmd2.ExecuteNonQuery()

                SQL = "insert into EFDDeParaAPDATA ("
                SQL &= "CaixaEntrada,"
                SQL &= "CodigoAPDATA,"
                SQL &= "UsuarioAlteracao,"
                SQL &= "DataHoraAltercao"
                SQL &= ") values ("

                SQL &= Funcoes.aspas(DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim) & ","
                SQL &= Funcoes.aspas(DataGridView1.Rows(i).Cells("CodigoAPDATA").Value.ToString.Trim) & ","
                SQL &= Funcoes.aspas(UsuarioLogin) & ","

                SQL &= "Getdate())"

                cmd2.CommandText = SQL
                cmd2.ExecuteNonQuery()

            Next

            objTran2.Commit()

            If DB2.State = ConnectionState.Open Then DB2.Close()


        Catch ex As OleDbException

            Dim ErroTela As String = ex.Message
            ' The Connection check skips transactions already completed, since a committed or
            ' rolled-back OleDbTransaction no longer has a connection. The class-level objTran on
            ' DB is rolled back as well if it is still pending.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            If objTran2 IsNot Nothing AndAlso objTran2.Connection IsNot Nothing Then objTran2.Rollback()
            MsgBox("Aviso do Banco de Dados: " & ErroTela, MsgBoxStyle.Critical, "MENSAGEM")
            ' Leaves with Ret still False; the Finally block still closes DB2.
            Exit Function

        Catch ex As Exception

            Dim ErroTela As String = ex.Message
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            If objTran2 IsNot Nothing AndAlso objTran2.Connection IsNot Nothing Then objTran2.Rollback()
            MsgBox(ErroTela, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function

        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
        Ret = True
        Return Ret

    End Function

    '08/08/2018
    Public Function AlterarRegistroDeduzirICMSdePisConfins(ByVal MySettingsIDCentralizador As String, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsNomeUsuario As String) As Boolean

        ' Stays False on every early exit, so True means the update was committed.
        Dim Ret As Boolean = False

        Try

            ' Uses DB and cmd rather than DB2 and cmd2.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' When this box is marked as the value centralizer, any other row in RFDCAIXAENTRADA
            ' already marked 'S' blocks the save. The method then returns False with nothing
            ' written.
            If CentralizaValores = True Then
                SQL = "SELECT COUNT(*) FROM RFDCAIXAENTRADA WHERE ISNULL(CentralizaValores, '') = 'S' AND Identificacao <> " & Funcoes.aspas(Identificacao)
                cmd.CommandText = SQL
                If Val(cmd.ExecuteScalar.ToString) > 0 Then
                    MsgBox("Somente uma Caixa de Entrada pode ser Configurada como Centralizadora de Valores!", MsgBoxStyle.Critical, "MENSAGEM")
                    Exit Function
                End If
            End If


            ' The transaction starts after the centralizer check, so that check is not part of it.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran


            SQL = "update TORROREXCaixaEntrada set "
            ' The SET list ends with a comma after each item. The LogAlteracao assignment added
            ' afterwards completes the list.
            SQL &= "DeduzirICMSdePisConfins_VigenciaInicial = " & Funcoes.SQLDate(DeduzirICMSdePisConfins_VigenciaInicialSaidas, "S", "smalldatetime") & ","
            SQL &= "DeduzirICMSdePisConfins_VigenciaFinal = " & Funcoes.SQLDate(DeduzirICMSdePisConfins_VigenciaFinalSaidas, "S", "smalldatetime") & ","
            SQL &= "DeduzirICMSdePisConfins_VigenciaInicialEntradas = " & Funcoes.SQLDate(DeduzirICMSdePisConfins_VigenciaInicialEntradas, "S", "smalldatetime") & ","
            SQL &= "DeduzirICMSdePisConfins_VigenciaFinalEntradas = " & Funcoes.SQLDate(DeduzirICMSdePisConfins_VigenciaFinalEntradas, "S", "smalldatetime") & ","
            SQL &= "ExclusaoICMSEntradasXML = " & Funcoes.aspas(ExclusaoICMSEntradasXML) & ","
            SQL &= "DeduzirICMSdePisConfinsNFESaidas = " & Funcoes.aspas(DeduzirICMSdePisConfinsNFESaidas) & ","
            SQL &= "DeduzirICMSdePisConfinsSATNFC = " & Funcoes.aspas(DeduzirICMSdePisConfinsSATNFC) & ","
            SQL &= "DeduzirICMSdePisConfinsECF = " & Funcoes.aspas(DeduzirICMSdePisConfinsECF) & ","
            SQL &= "DeduzirICMSdePisConfinsNFEEntradas = " & Funcoes.aspas(DeduzirICMSdePisConfinsNFEEntradas) & ","
            SQL &= "DeduzirICMSdePisConfinsDevolucoesEntradas = " & Funcoes.aspas(DeduzirICMSdePisConfinsDevolucoesEntradas) & ","
            SQL &= "DeduzirICMSdePisConfinsDevolucoesSaidas = " & Funcoes.aspas(DeduzirICMSdePisConfinsDevolucoesSaidas) & ","
            SQL &= "DeduzirICMSdePisConfinsCTESaidas = " & Funcoes.aspas(DeduzirICMSdePisConfinsCTESaidas) & ","
            SQL &= "DetalharR1011 = " & Funcoes.aspas(DetalharR1011) & ","

            ' LOGAO is the SET list with the update prefix removed, leaving "column = value,"
            ' pairs, e.g. "DetalharR1011 = 'S',". The other Replace calls strip bracketed update
            ' prefixes of that form if present.
            Dim LOGAO As String = SQL.Replace("update TORROREXCaixaEntrada set ", "").Replace("Update [VERMELHO].[", "").Replace("Update [AMARELO].[", "").Replace("Update [AZUL].[", "").Replace("Update [VERDE].[", "").Replace(Identificacao & "].dbo.TORROREXCaixaEntrada Set", "")
            ' Login and user name are joined with no separator and no call to Funcoes.aspas.
            LOGAO &= "Usuario = " & MySettingsUsuarioLogin & MySettingsNomeUsuario & ","
            ' The timestamp comes from the client clock, formatted yyyy/MM/dd HH:mm, e.g.
            ' 2023/11/13 14:05.
            LOGAO += "DataAlteracao = " & Funcoes.aspas(Format(Now(), "yyyy/MM/dd HH:mm"))

            ' Appends to the existing log with a '|' separator. A null log is treated as empty, so
            ' the first entry starts with '|'.
            SQL &= "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + " & Funcoes.aspas(LOGAO)
            ' The row is chosen by Identificacao alone.
            SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            objTran.Commit()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDb.OleDbException

            Dim ErroTela As String = ex.Message
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            MsgBox("Aviso do Banco de Dados: " & ErroTela, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function

        Catch ex As Exception

            Dim ErroTela As String = ex.Message
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            MsgBox(ErroTela, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Ret = True

        Return Ret

    End Function

    'CFOP para efeito da dedução da base do PIS/COFINS de ICMS. Se estiver no modo Novo Registro,
    'poderá ser inserido. Caso contrário apenas excluido.
    Public Sub SalvarCFOP_DeduzirICMSdePisConfinsCFOP(ByVal ConnectionStringDB As String, ByVal Opcao As String, ByVal CFOP As String)

        ' Uses its own connection built from the passed string. These locals hide the class-level
        ' DB, cmd and SQL, so this method leaves the shared connection untouched.
        Dim DB As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim SQL As String = ""

        DB.ConnectionString = ConnectionStringDB
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' "I" inserts the CFOP and "D" deletes it. Any other Opcao leaves SQL empty, so
            ' ExecuteNonQuery fails and the error goes to the message box.
            If Opcao = "I" Then
                SQL = "insert DeduzirICMSdePisConfinsCFOP ("
                SQL &= "CFOP"
                SQL &= ") values ("
                SQL += Funcoes.aspas(CFOP) & ")"

            ElseIf Opcao = "D" Then
                SQL = "delete DeduzirICMSdePisConfinsCFOP"
                SQL &= " where CFOP = " & Funcoes.aspas(CFOP)
            End If
            cmd.CommandText = SQL

            ' A single statement with no transaction; it takes effect as soon as it runs.
            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            ' Errors are shown in a message box, not rethrown, so the caller cannot tell whether
            ' the save succeeded.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

End Class
