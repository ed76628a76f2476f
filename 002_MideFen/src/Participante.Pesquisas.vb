Imports System.Data.OleDb

Partial Public Class Participante

#Region "DECLARACAO DE VARIAVEIS"
    ''' <summary>
    ''' RS is the one reader shared by every query method here. Each method closes it before
    ''' returning, which OleDb needs because cmd cannot run another command on DB while a reader is
    ''' still open on it.
    ''' </summary>
    Dim RS As OleDbDataReader

    ''' <summary>
    ''' PesquisaDadosParticipante uses ConnectionStringCENTRALIZADOR only when ConnectionStringSPED
    ''' is empty. ConnectionStringMYGASGER is read only by ParticipanteECaixadeentrada.
    ''' </summary>
    Dim ConnectionStringCENTRALIZADOR As String
    Dim ConnectionStringMYGASGER As String

    ''' <summary>
    ''' The three connection strings are kept, and one connection with one command is created, with
    ''' cmd bound to DB once. Methods switch databases by reassigning DB.ConnectionString.
    ''' OleDbConnection allows that only while closed, so each method closes DB in its Finally.
    ''' </summary>
    Sub New(ByVal _ConnectionStringMYGASGER As String, _
            ByVal _ConnectionStringCENTRALIZADOR As String, _
            ByVal _ConnectionStringSPED As String)
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringSPED = _ConnectionStringSPED
        Funcoes = New TORROREXMonitorFuncoes
        DB = New System.Data.OleDb.OleDbConnection
        cmd = New System.Data.OleDb.OleDbCommand
        cmd.Connection = DB
    End Sub

#End Region

#Region "PROPRIEDADES"
#End Region

#Region "FUNÇÕES"

    ''' <summary>
    ''' The SQL text of the last SelectParticipantesSemAtiv39ICMS or SelectParticipanteProdutorRural
    ''' call stays readable here afterwards.
    ''' </summary>
    Public ComandoSQl As String

    ''' <summary>
    ''' Returns RazaoSocial from the first row with this CnpjCpf, or "" when there is none. A DBNull
    ''' RazaoSocial cannot convert to String, so it surfaces as an exception prefixed "Erro: ".
    ''' </summary>
    Function SelectItem(CNPJCPF As String) As String
        Dim RESULT As String = ""
        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from Participante (nolock)"
            SQL += " where CnpjCpf = " & Funcoes.aspas(CNPJCPF)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            If RS.Read Then
                RESULT = RS("RazaoSocial")
            End If
            RS.Close()

        Catch ex As OleDbException
            ' Every method here rethrows as a plain Exception with a prefixed message, so callers
            ' cannot catch OleDbException or read its Errors.
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Erro: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try


        Return RESULT
    End Function
    ''' <summary>
    ''' Copies the first matching row into the instance fields and returns True. When no row
    ''' matches, it returns False and leaves every field as it was. Only email, Suframa, ALIQ_SN,
    ''' ContaContabil and RegimeTributario map DBNull to "". A null in any other column throws, and
    ''' the fields copied before it keep their new values.
    ''' </summary>
    Public Function PesquisaDadosParticipante(ByVal CNPJCPF As String) As Boolean

        Dim RESUTL As Boolean = False

        Try

            If ConnectionStringSPED.Length <> 0 Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from Participante (nolock)"
            SQL += " where CnpjCpf = " & Funcoes.aspas(CNPJCPF.Trim)

            cmd.CommandText = SQL
            ' Zero means no time limit. Because cmd is shared, that limit stays for every later
            ' command it runs.
            cmd.CommandTimeout = 0
            RS = cmd.ExecuteReader

            If RS.Read Then

                RESUTL = True

                Me.CnpjCpf = RS("cnpjcpf")
                RazaoSocial = RS("razaosocial")
                Endereco = RS("endereco")
                Nro = RS("Nro")
                Bairro = RS("bairro")
                Complemento = RS("Complemento")
                Telefone = RS("Telefone")
                CodigoCidade = RS("CodigoCidade")
                Cidade = RS("Cidade")
                ' DBNull.ToString returns "", so this one test covers both a null and an empty
                ' email.
                If RS("email").ToString.Length = 0 Then
                    email = ""
                Else
                    email = RS("email")
                End If
                CodigoPais = RS("CodigoPais")
                Pais = RS("Pais")
                CEP = RS("CEP")
                IE = RS("IE")
                UF = RS("UF")
                If IsDBNull(RS("Suframa")) Then
                    Suframa = ""
                Else
                    Suframa = RS("Suframa")
                End If

                If IsDBNull(RS("ALIQ_SN")) Then
                    ALIQ_SN = ""
                Else
                    ALIQ_SN = RS("ALIQ_SN")
                End If

                If IsDBNull(RS("ContaContabil")) Then
                    ContaContabil = ""
                Else
                    ContaContabil = RS("ContaContabil")
                End If

                If IsDBNull(RS("RegimeTributario")) Then
                    RegimeTributario = ""
                Else
                    RegimeTributario = RS("RegimeTributario")
                End If

            End If

            RS.Close()
        Catch ex As OleDbException
            Throw New Exception("Erro ao buscar dados do participante: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Erro ao buscar dados do participante: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return RESUTL
    End Function
    ''' <summary>
    ''' Runs the update and then a log insert as separate statements with no transaction. If the
    ''' insert fails, the new RegimeTributario stays saved and the caller gets the exception.
    ''' </summary>
    Public Sub AtualizaFlagRegimeTributario(ByVal CnpjCpf As String, ByVal RegimeTributario As String)



        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "UPDATE Participante SET "
            SQL += "RegimeTributario   = " & Funcoes.aspas(RegimeTributario)
            SQL += " where CnpjCpf     = " & Funcoes.aspas(CnpjCpf)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            SQL = ""
            SQL += "INSERT Participante_Log ("
            SQL += "CNPJCPF,"
            SQL += "Usuario,"
            SQL += "DataHora,"
            SQL += "CamposSalvos,"
            SQL += "Acao,"
            SQL += "Origem,"
            SQL += "Referencia"
            SQL += ")"
            ' An INSERT with a SELECT that has no FROM always adds exactly one log row, even when
            ' the update matched no participant.
            SQL += "SELECT	CnpjCpf		= " & Funcoes.aspas(CnpjCpf) & ","
            SQL += "Usuario	  = 'JOB_CADEMITENTE',"
            SQL += "DataHora	  = getdate(),"
            ' The literal is built by doubling single quotes by hand rather than through
            ' Funcoes.aspas. For example, "1" becomes 'RegimeTributario = 1'.
            SQL += "CamposSalvos = 'RegimeTributario = " & Replace(RegimeTributario, "'", "''") & "',"
            SQL += "Acao		  = 'A',"
            SQL += "Origem		  = 'TELA_PARTICIPANTE',"
            SQL += "Referencia   = 'RegimeTributario'"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' True when at least one participant has a null or empty Ativ39ICMS. The matching rows
    ''' themselves are not returned.
    ''' </summary>
    Public Function SelectParticipantesSemAtiv39ICMS() As Boolean
        Dim RESULT As Boolean = False
        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            ComandoSQl = " SELECT cnpjcpf, "
            ComandoSQl += " RazaoSocial"
            ComandoSQl += " FROM Participante (NOLOCK)"
            ComandoSQl += " WHERE ISNULL(Ativ39ICMS,'') = '' "

            cmd.CommandText = ComandoSQl
            RS = cmd.ExecuteReader

            If RS.Read Then
                RESULT = True
            End If

            RS.Close()


        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RESULT
    End Function

    ''' <summary>
    ''' True when this CnpjCpf has Ativ39ICMS 'P' or a non-empty CPFProdutorRural, with either
    ''' condition enough.
    ''' </summary>
    Public Function SelectParticipanteProdutorRural(ByVal CNPJCPF As String) As Boolean
        Dim RESULT As Boolean = False
        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            ComandoSQl = " SELECT cnpjcpf, "
            ComandoSQl += " RazaoSocial"
            ComandoSQl += " FROM Participante (NOLOCK)"
            ComandoSQl += " WHERE (Ativ39ICMS ='P' or isnull(CPFProdutorRural,'') <> '') "
            ComandoSQl += " AND cnpjcpf = " & Funcoes.aspas(CNPJCPF)

            cmd.CommandText = ComandoSQl

            RS = cmd.ExecuteReader

            If RS.Read Then
                RESULT = True
            End If

            RS.Close()


        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RESULT
    End Function
    ''' <summary>
    ''' Loads the list into the temporary table #t, marks every participant CPOM 'N', then marks 'S'
    ''' for those in #t and logs them. #t lives only on this open connection, so every step must run
    ''' before Finally closes DB.
    ''' </summary>
    Function GravaImportacaoCPOM(ByRef ListaCNPJ() As String) As Boolean
        Dim RESULT As Boolean = False

        Try
            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "create table #t (CNPJ char(14) )"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Dim ValoresSQL As String = ""

            ' A batch is flushed when i Mod 999 is 0 and i is not 0. The first batch therefore
            ' holds indices 0 to 999, which is 1000 rows and SQL Server's cap for a VALUES list,
            ' and later batches hold 999. For 2500 entries, flushes happen at 999 and 1998, and
            ' the last 501 rows go in after the loop.
            For i As Integer = 0 To ListaCNPJ.Count - 1
                ' Each entry is cut to 14 characters to fit the char(14) column.
                ValoresSQL += "(" & Funcoes.aspas(Mid(ListaCNPJ(i), 1, 14)) & "),"
                If i Mod 999 = 0 And i <> 0 Then
                    ' Drops the trailing comma left by the last value appended.
                    ValoresSQL = ValoresSQL.Substring(0, ValoresSQL.Length - 1)
                    cmd.CommandText = "insert #t (CNPJ) values " & ValoresSQL
                    cmd.ExecuteNonQuery()
                    ValoresSQL = ""
                End If
            Next

            If ValoresSQL.Trim.Length <> 0 Then
                ValoresSQL = ValoresSQL.Substring(0, ValoresSQL.Length - 1)
                cmd.CommandText = "insert #t (CNPJ) values " & ValoresSQL
                cmd.ExecuteNonQuery()
            End If

            ' One client-clock timestamp is shared by both updates and the log rows, so they match
            ' exactly.
            Dim DataHora As String = Format(Now(), "yyyy/MM/dd HH:mm")

            ' This update has no WHERE, so every participant is reset to 'N' before the listed
            ' ones are set to 'S'.
            SQL = "update Participante "
            SQL += "set CPOM = 'N',"
            SQL += " DataHoraCPOM = " & Funcoes.aspas(DataHora)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "update Participante "
            SQL += " set CPOM = 'S',"
            SQL += " DataHoraCPOM = " & Funcoes.aspas(DataHora)
            SQL += " from #t (NOLOCK)"
            SQL += " where Participante.cnpjcpf = #t.CNPJ"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' Only the 'S' rows are logged, not the 'N' resets. Because the log is built from a
            ' join, a CNPJ that appears twice in the list produces two log rows.
            SQL = "INSERT INTO Participante_Log ("
            SQL += "CNPJCPF,"
            SQL += "Usuario,"
            SQL += "DataHora,"
            SQL += "CamposSalvos,"
            SQL += "Acao,"
            SQL += "Origem,"
            SQL += "Referencia"
            SQL += " )"
            SQL += " select "
            SQL += " CNPJCPF = Participante.cnpjcpf,"
            SQL += " Usuario = " & Funcoes.aspas(MySettingsUsuarioLogin) & ","
            SQL += " DataHora = " & Funcoes.aspas(DataHora) & ","
            SQL += " CamposSalvos = 'CPOM=S',"
            SQL += " Acao = 'A',"
            SQL += " Origem = 'TELA_PARTICIPANTE',"
            SQL += " Referencia = 'CPOM'"
            SQL += " from Participante (NOLOCK),  #t (NOLOCK)"
            SQL += " where Participante.cnpjcpf = #t.CNPJ"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            RESULT = True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RESULT
    End Function
    ''' <summary>
    ''' Takes the greatest CNPJCPF among UF 'EX' rows by text order, adds 1, and pads the result to
    ''' 14 digits. For example, "00000000000041" gives "00000000000042", and no 'EX' rows gives
    ''' "00000000000001". The text ordering agrees with numeric order only while all stored codes
    ''' are zero-padded to the same length.
    ''' </summary>
    Public Function BuscaProximoCodigoParticipanteEstrangeiro() As String


        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            BuscaProximoCodigoParticipanteEstrangeiro = "0"

            SQL = "select top 1 p.CNPJCPF from Participante p (nolock) where p.UF = 'EX' order by p.CNPJCPF desc "

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            If RS.Read Then
                BuscaProximoCodigoParticipanteEstrangeiro = Val(RS("CNPJCPF").ToString.Trim)
            End If

            RS.Close()

            ' Val reads only the leading digits, so a code that starts with a non-digit counts as
            ' 0 here.
            BuscaProximoCodigoParticipanteEstrangeiro = Format(Val(BuscaProximoCodigoParticipanteEstrangeiro) + 1, "00000000000000")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function
    ''' <summary>
    ''' True when this CnpjCpf has a row with Status 'A' in the TORROREXCaixaEntrada table on the
    ''' ConnectionStringMYGASGER database.
    ''' </summary>
    Function ParticipanteECaixadeentrada(CNPJCPF As String) As Boolean
        Dim RESULT As Boolean = False
        Try

            DB.ConnectionString = ConnectionStringMYGASGER

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select 1 from TORROREXCaixaEntrada (nolock)"
            SQL += " where Identificacao = " & Funcoes.aspas(CNPJCPF)
            SQL += " and Status ='A'"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            If RS.Read Then
                RESULT = True
            End If

            RS.Close()

        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Erro: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RESULT
    End Function

#End Region


End Class
