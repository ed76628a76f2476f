' Reads, inserts and deletes rows of a parent table (C855/C895 family) and a child table
' (C857/C897 family), with the table name passed in as Bloco and the rows keyed by inbox, year,
' month and CHV_CFE. Callers set the public fields before each call. Select methods write what
' they find back into those fields, and insert methods read their values from them. Main-table
' work shares one connection (DB) and one command (cmd): each method opens DB if it is closed and
' closes it in Finally, so calls must not overlap. Adjustment-code complements are looked up
' through a second connection (DB2) on the centralizer database. Parameters are positional '?'
' placeholders, so the order of the AdicionaParametro calls must match the order of the '?' marks
' in the SQL text.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class C855_895


    ''' <summary>
    ''' Helper object. Only its SQLDecimal method is used, and its result is pasted straight into
    ''' the insert text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Main connection. The constructor points it at the SPED database when that string is not
    ''' blank, and at the centralizer database otherwise.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Shared by every method on DB. Each method clears its Parameters before adding its own, so
    ''' values left over from an earlier call are never bound.
    ''' </summary>
    Dim cmd As New OleDbCommand

    Dim objTran As System.Data.OleDb.OleDbTransaction
    ''' <summary>
    ''' Lookup connection used by ComplementoPadrao and Recupera_CodAjuste. Its connection string is
    ''' reset to the centralizer database on every call.
    ''' </summary>
    Dim DB2 As New OleDbConnection
    Dim cmd2 As New OleDbCommand
    ''' <summary>
    ''' Replaced with a new DataSet on each grid load, so the grid bound to it shows only the latest
    ''' query's rows.
    ''' </summary>
    Dim DataSet As New DataSet
    ''' <summary>
    ''' Shared adapter. Each use assigns its SelectCommand first, so it may run on either cmd or
    ''' cmd2.
    ''' </summary>
    Dim dtAdapter As New OleDbDataAdapter

    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Shared by every method. ComplementoPadrao overwrites it, which is why the insert methods
    ''' call that lookup before they start building their own SQL.
    ''' </summary>
    Dim SQL As String

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Identifier of the inbox. Every query filters on it, and ComplementoPadrao matches it against
    ''' TORROREXCaixaEntrada.Identificacao.
    ''' </summary>
    Dim CaixaEntrada As String = ""


    ''' <summary>
    ''' Ano and Mes are placed in the SQL through Val, so "12abc" becomes 12 and "" becomes 0. Every
    ''' other key field goes in as a parameter.
    ''' </summary>
    Public Ano As String = ""
    Public Mes As String = ""
    Public OrigemTela As String = ""
    ''' <summary>
    ''' Document fields. IncluirRegistroC855_C895 and IncluirRegistroC857_C897 read them, and
    ''' SelectRegistroC895_C895 fills COD_OBS and TXT_COMPL.
    ''' </summary>
    Public COD_MOD As String = ""
    Public COD_SIT As String = ""
    Public NR_SAT As String = ""
    Public NUM_CFE As String = ""
    Public DT_DOC As String = ""
    Public CHV_CFE As String = ""
    Public COD_OBS As String = ""
    Public TXT_COMPL As String = ""


    ''' <summary>
    ''' Item-level fields. SelectRegistroC857_C897 loads them and IncluirRegistroC857_C897 writes
    ''' them. When COD_ITEM is non-empty, it also narrows the child delete and the child grid.
    ''' </summary>
    Public COD_ITEM As String = ""
    Public CFOP As String = ""
    Public VL_BC_ICMS As String = ""
    Public ALIQ_ICMS As String = ""
    Public VL_ICMS As String = ""
    Public VL_OUTROS As String = ""
    Public UF As String = ""
    Public COD_AJ_APUR As String = ""
    Public DESCR_COMPL_AJ As String = ""
    ''' <summary>
    ''' Only IncluirRegistroC855_C895 sets this, and it is overwritten even when no lookup ran.
    ''' </summary>
    Public FundamentacaoLegal As String = ""

    ''' <summary>
    ''' All connection strings and the inbox id are fixed here. DB2 gets its connection string
    ''' later, inside each lookup method.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER

        CaixaEntrada = _CaixaEntrada

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        ' Trim means a string of spaces counts as absent. For example, "  " leaves DB on the
        ' centralizer database.
        If ConnectionStringSPED.Trim.Length > 0 Then
            DB.ConnectionString = ConnectionStringSPED
        End If

        cmd.Connection = DB

    End Sub

    ''' <summary>
    ''' Loads COD_OBS and TXT_COMPL from the first parent row that matches the key and OrigemTela.
    ''' It returns True whenever the query runs, even with no match, and in that case both fields
    ''' keep their previous values. It returns False after showing a message box on any error. The
    ''' OrigemTela parameter hides the public field of the same name.
    ''' </summary>
    Public Function SelectRegistroC895_C895(ByVal OrigemTela As String, ByVal Bloco As String) As Boolean
        SelectRegistroC895_C895 = False

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            cmd.Parameters.Clear()
            ' Bloco is pasted in as the table name. The filter values are bound in this order:
            ' CaixaEntrada, CHV_CFE, OrigemTela.
            SQL = "SELECT * FROM " & Bloco & " (nolock)"
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)

            SQL += " AND CHV_CFE = ?"
            AdicionaParametro(cmd, CHV_CFE)

            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)


            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            ' Only the first matching row is read, and any further rows are ignored.
            If RS.Read Then
                COD_OBS = RS("COD_OBS").ToString.Trim
                TXT_COMPL = RS("TXT_COMPL").ToString.Trim
            End If

            RS.Close()

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            ' Finally also runs after Exit Function in the Catch blocks, so DB ends up closed on
            ' every path.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Reached only when no exception occurred.
        SelectRegistroC895_C895 = True

    End Function
    ''' <summary>
    ''' Same lookup as SelectRegistroC895_C895, narrowed by COD_ITEM as well. It loads the seven
    ''' value and adjustment fields of the first child row found, and leaves them unchanged when
    ''' nothing matches.
    ''' </summary>
    Public Function SelectRegistroC857_C897(ByVal OrigemTela As String, ByVal Bloco As String) As Boolean
        SelectRegistroC857_C897 = False

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            cmd.Parameters.Clear()
            SQL = "SELECT * FROM " & Bloco & " (nolock)"
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)

            SQL += " AND CHV_CFE = ?"
            AdicionaParametro(cmd, CHV_CFE)

            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)

            SQL += " AND COD_ITEM=?"
            AdicionaParametro(cmd, COD_ITEM)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            If RS.Read Then

                VL_BC_ICMS = RS("VL_BC_ICMS").ToString.Trim
                ALIQ_ICMS = RS("ALIQ_ICMS").ToString.Trim
                VL_ICMS = RS("VL_ICMS").ToString.Trim
                VL_OUTROS = RS("VL_OUTROS").ToString.Trim
                UF = RS("UF").ToString.Trim
                COD_AJ_APUR = RS("COD_AJ_APUR").ToString.Trim
                DESCR_COMPL_AJ = RS("DESCR_COMPL_AJ").ToString.Trim

            End If

            RS.Close()

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        SelectRegistroC857_C897 = True

    End Function

    ''' <summary>
    ''' Inserts one parent row. First it may fill the description and observation from the
    ''' adjustment-code lookup. Then it refuses to insert if a row with the same key, OrigemTela and
    ''' COD_OBS already exists. It returns False after a duplicate message, and it rethrows database
    ''' errors instead of showing them.
    ''' </summary>
    Public Function IncluirRegistroC855_C895(ByVal OrigemTela As String, ByVal Bloco As String) As Boolean

        IncluirRegistroC855_C895 = False


        '// Complementos E111-Ajuste Apuração ICMS
        Dim Descricao As String = ""
        Dim Observacao As String = ""
        Dim FundamentacaoLegalParaGIA As String = ""

        '//EX: Duplo clique no complemento E111
        If Val(OrigemTela) > 0 Then
            ComplementoPadrao(COD_AJ_APUR, COD_AJ_APUR, Descricao, Observacao, FundamentacaoLegalParaGIA, OrigemTela)
        End If

        ' An empty lookup keeps the caller's DESCR_COMPL_AJ. A found description overwrites that
        ' field.
        If Descricao.Trim.Length = 0 Then
            Descricao = DESCR_COMPL_AJ
        Else
            DESCR_COMPL_AJ = Descricao
        End If

        ' The observation is split at fixed positions: the first six characters become COD_OBS,
        ' padded with spaces, and the text from position 8 onward becomes TXT_COMPL. For example,
        ' "AB1234 Texto livre" gives "AB1234" and "Texto livre", while "XY" gives "XY    " and "".
        If Observacao <> "" Then
            COD_OBS = Mid(Observacao.ToString.Trim & Space(6), 1, 6)
            TXT_COMPL = Mid(Observacao.ToString.Trim, 8)
        End If
        FundamentacaoLegal = FundamentacaoLegalParaGIA

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Duplicate check. It uses the same key as the select plus COD_OBS, so the same
            ' document can hold one row for each observation code.
            cmd.Parameters.Clear()
            SQL = "SELECT COUNT(*) FROM " & Bloco
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)

            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)


            SQL += " AND COD_OBS=?"
            AdicionaParametro(cmd, COD_OBS)

            cmd.CommandText = SQL


            ' On a duplicate the method exits early with False. Finally still closes DB.
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("Lançamento já existente!", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Function
            End If

            cmd.Parameters.Clear()
            SQL = "INSERT INTO " & Bloco & "("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "COD_MOD,"
            SQL += "COD_SIT,"
            SQL += "NR_SAT,"
            ' Only the C895 table gets a DT_DOC column. The matching placeholder is added under
            ' the same test, so the column list and the value list stay aligned.
            If Bloco = "C895" Then
                SQL += "DT_DOC,"
            End If
            SQL += "NUM_CFE,"
            SQL += "CHV_CFE,"
            SQL += "COD_OBS,"
            SQL += "TXT_COMPL,"

            SQL += "CaixaEntrada,"
            SQL += "OrigemTela"

            SQL += ") VALUES ("

            SQL += "?,"
            AdicionaParametro(cmd, Ano)
            SQL += "?,"
            AdicionaParametro(cmd, Mes)
            SQL += "?,"
            AdicionaParametro(cmd, COD_MOD)
            SQL += "?,"
            AdicionaParametro(cmd, COD_SIT)
            SQL += "?,"
            AdicionaParametro(cmd, NR_SAT)
            If Bloco = "C895" Then
                SQL += "?,"
                AdicionaParametro(cmd, DT_DOC)
            End If
            SQL += "?,"
            AdicionaParametro(cmd, NUM_CFE)
            SQL += "?,"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += "?,"
            AdicionaParametro(cmd, COD_OBS)
            SQL += "?,"
            AdicionaParametro(cmd, TXT_COMPL)


            SQL += "?,"
            AdicionaParametro(cmd, CaixaEntrada)
            SQL += "?"
            AdicionaParametro(cmd, OrigemTela)

            SQL += ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch Ex As OleDbException
            ' Errors are rethrown as plain Exceptions carrying only the message text, so the
            ' caller must catch them. The select methods show a message box instead.
            Throw New Exception("Erro No Banco de Dados: " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        IncluirRegistroC855_C895 = True

    End Function
    ''' <summary>
    ''' Inserts one child row without any duplicate check. It runs the same lookup and observation
    ''' split as the parent insert, but only COD_OBS is stored; TXT_COMPL is not stored. COD_AJ_APUR
    ''' goes into the column COD_AJ.
    ''' </summary>
    Public Function IncluirRegistroC857_C897(ByVal OrigemTela As String, ByVal Bloco As String) As Boolean

        IncluirRegistroC857_C897 = False


        '// Complementos E111-Ajuste Apuração ICMS
        Dim Descricao As String = ""
        Dim Observacao As String = ""
        Dim FundamentacaoLegalParaGIA As String = ""

        '//EX: Duplo clique no complemento E111
        If Val(OrigemTela) > 0 Then
            ComplementoPadrao(COD_AJ_APUR, COD_AJ_APUR, Descricao, Observacao, FundamentacaoLegalParaGIA, OrigemTela)
        End If

        If Descricao.Trim.Length = 0 Then
            Descricao = DESCR_COMPL_AJ
        Else
            DESCR_COMPL_AJ = Descricao
        End If

        If Observacao <> "" Then
            COD_OBS = Mid(Observacao.ToString.Trim & Space(6), 1, 6)
            TXT_COMPL = Mid(Observacao.ToString.Trim, 8)
        End If

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            cmd.Parameters.Clear()
            SQL = "INSERT INTO " & Bloco & "("
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "COD_MOD,"
            SQL += "COD_SIT,"
            SQL += "NR_SAT,"
            ' Here DT_DOC is included only for the C897 table, and the same test governs its
            ' placeholder further down.
            If Bloco = "C897" Then
                SQL += "DT_DOC,"
            End If

            SQL += "NUM_CFE,"
            SQL += "CHV_CFE,"
            SQL += "COD_AJ,"
            SQL += "DESCR_COMPL_AJ,"

            SQL += "COD_ITEM,"

            SQL += "VL_BC_ICMS,"
            SQL += "ALIQ_ICMS,"
            SQL += "VL_ICMS,"
            SQL += "VL_OUTROS,"
            SQL += "UF,"

            SQL += "CaixaEntrada,"
            SQL += "COD_OBS,"
            SQL += "OrigemTela,"
            SQL += "CFOP"
            SQL += ") VALUES ("

            SQL += "?,"
            AdicionaParametro(cmd, Ano)
            SQL += "?,"
            AdicionaParametro(cmd, Mes)
            SQL += "?,"
            AdicionaParametro(cmd, COD_MOD)
            SQL += "?,"
            AdicionaParametro(cmd, COD_SIT)
            SQL += "?,"
            AdicionaParametro(cmd, NR_SAT)
            If Bloco = "C897" Then
                SQL += "?,"
                AdicionaParametro(cmd, DT_DOC)
            End If

            SQL += "?,"
            AdicionaParametro(cmd, NUM_CFE)
            SQL += "?,"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += "?,"
            AdicionaParametro(cmd, COD_AJ_APUR)
            SQL += "?,"
            AdicionaParametro(cmd, DESCR_COMPL_AJ)

            SQL += "?,"
            AdicionaParametro(cmd, COD_ITEM)

            ' The four amounts are pasted in as text rather than bound. They add no '?', so they
            ' do not shift the positions of the parameters that follow.
            SQL += Funcoes.SQLDecimal(VL_BC_ICMS) & ","
            SQL += Funcoes.SQLDecimal(ALIQ_ICMS) & ","
            SQL += Funcoes.SQLDecimal(VL_ICMS) & ","
            SQL += Funcoes.SQLDecimal(VL_OUTROS) & ","
            SQL += "?,"
            AdicionaParametro(cmd, UF)
            SQL += "?,"
            AdicionaParametro(cmd, CaixaEntrada)
            SQL += "?,"
            AdicionaParametro(cmd, COD_OBS)
            SQL += "?,"
            AdicionaParametro(cmd, OrigemTela)

            SQL += "?"
            AdicionaParametro(cmd, CFOP)

            SQL += ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch Ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        IncluirRegistroC857_C897 = True

    End Function

    ''' <summary>
    ''' Deletes every child row and then every parent row for the key, across all OrigemTela values.
    ''' It returns True only after both deletes succeed, and False after a message box on error.
    ''' </summary>
    Public Function ExcluirRegistroPaieFilho(ByVal BlocoPai As String, ByVal BlocoFilho As String) As Boolean
        ExcluirRegistroPaieFilho = False
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            ' The child table is cleared first, using the same key as the parent delete that
            ' follows.
            SQL = " DELETE FROM " & BlocoFilho
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            cmd.Parameters.Clear()
            SQL = "DELETE " & BlocoPai
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirRegistroPaieFilho = True

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Deletes parent rows for the key and OrigemTela. When VerificaFilho is set, a correlated NOT
    ''' EXISTS keeps any parent row that still has a child row with the same Ano, Mes, CaixaEntrada,
    ''' CHV_CFE and OrigemTela. It returns True even when no row was deleted.
    ''' </summary>
    Public Function ExcluirRegistroPai(ByVal OrigemTela As String, ByVal VerificaFilho As Boolean, ByVal BlocoPai As String, ByVal BlocoFilho As String) As Boolean

        ExcluirRegistroPai = False

        Try


            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = "DELETE " & BlocoPai
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)

            ' The comparison is numeric, so "0" or "00" add the COD_OBS filter. That filter
            ' narrows the delete to one observation code.
            If OrigemTela = 0 Then
                SQL += " AND COD_OBS=?"
                AdicionaParametro(cmd, COD_OBS)
            End If

            If VerificaFilho Then
                SQL += " AND not exists (  SELECT  1 FROM " & BlocoFilho & " A"
                SQL += " 					WHERE	" & BlocoPai & ".Ano = A.Ano"
                SQL += " 					AND		" & BlocoPai & ".Mes = A.Mes"
                SQL += " 					AND		" & BlocoPai & ".CaixaEntrada = A.CaixaEntrada"
                SQL += " 					AND		" & BlocoPai & ".CHV_CFE = A.CHV_CFE"
                SQL += " 					AND		" & BlocoPai & ".OrigemTela = A.OrigemTela)"
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirRegistroPai = True

        Catch Ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Deletes child rows for the key and OrigemTela. An empty COD_ITEM removes every item for the
    ''' document, while a set COD_ITEM removes only that item.
    ''' </summary>
    Public Function ExcluirRegistroFilho(ByVal OrigemTela As String, ByVal Bloco As String) As Boolean
        ExcluirRegistroFilho = False

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = " DELETE FROM " & Bloco
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)

            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)

            If OrigemTela = 0 Then
                SQL += " AND COD_OBS=?"
                AdicionaParametro(cmd, COD_OBS)
            End If

            If COD_ITEM <> "" Then
                SQL += " AND COD_ITEM=?"
                AdicionaParametro(cmd, COD_ITEM)
            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch Ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & Ex.Message)
        Catch Ex As Exception
            Throw New Exception(Ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ExcluirRegistroFilho = True

    End Function


    ''' <summary>
    ''' Binds the grid to the parent rows of the document. The filters come from the class fields
    ''' Ano, Mes and OrigemTela, which the caller sets before calling.
    ''' </summary>
    Public Sub PopulaGridC855_C895(ByRef dgv As DataGridView, ByVal _Mes As String, ByVal _Ano As String, ByVal ListaCombo As String, ByVal Bloco As String)
        Try

            ' Clearing the columns lets the grid regenerate them from the newly bound table.
            dgv.Columns.Clear()


            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            cmd.Parameters.Clear()
            SQL = "SELECT * FROM " & Bloco & " (nolock)"
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)

            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)

            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)

            cmd.CommandText = SQL

            ' Fill loads the "Tabela" table of a new DataSet, so each call shows only its own rows.
            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the child rows. This method filters on its own OrigemTela argument, plus
    ''' COD_ITEM when that field is set.
    ''' </summary>
    Public Sub PopulaGridC857_C897(ByRef dgv As DataGridView, ByVal _Mes As String, ByVal _Ano As String, ByVal OrigemTela As String, ByVal Bloco As String)
        Try

            dgv.Columns.Clear()


            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            cmd.Parameters.Clear()
            SQL = "SELECT * FROM " & Bloco & " (nolock)"
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)

            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)

            SQL += " AND OrigemTela=?"
            AdicionaParametro(cmd, OrigemTela)

            If COD_ITEM <> "" Then
                SQL += " AND COD_ITEM=?"
                AdicionaParametro(cmd, COD_ITEM)
            End If

            cmd.CommandText = SQL

            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the description, observation and legal basis for the inbox's adjustment code. The
    ''' COD_AJ_APUR_nn column that is compared is picked by OrigemTela. For example, "15" adds
    ''' COD_AJ_APUR_15, while a value not in the list, such as "7", blanks all three outputs and
    ''' returns. Results come back through the ByRef arguments.
    ''' </summary>
    Public Sub ComplementoPadrao(ByVal CodigoAjuste As String, ByRef COD_AJ_APUR As String, ByRef DESCR_COMPL_AJ As String, ByRef Observacao As String, ByRef FundamentacaoLegalParaGIA As String, ByVal OrigemTela As String)
        Try
            ' Always uses the centralizer database, even when the main connection points at SPED.
            DB2.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB2.State = ConnectionState.Closed Then
                DB2.Open()
            End If

            cmd2.Connection = DB2

            cmd2.Parameters.Clear()
            SQL = "SELECT a.DESCR_COMPL_AJ, a.Observacao, a.FundamentacaoLegalParaGIA "
            SQL += " FROM TORROREXCodAjusteE111 a, TORROREXCaixaEntrada b"
            SQL += " WHERE b.Identificacao = ?"
            AdicionaParametro(cmd2, CaixaEntrada)

            ' Select Case converts the string to a number here, so "15" and "015" both pick the
            ' COD_AJ_APUR_15 branch.
            Select Case OrigemTela
                Case 15
                    SQL += " AND COD_AJ_APUR_15 = a.CodigoAjuste"
                Case 16
                    SQL += " AND COD_AJ_APUR_16 = a.CodigoAjuste"
                Case 19
                    SQL += " AND COD_AJ_APUR_19 = a.CodigoAjuste"
                Case 20
                    SQL += " AND COD_AJ_APUR_20 = a.CodigoAjuste"
                Case 21
                    SQL += " AND COD_AJ_APUR_21 = a.CodigoAjuste"
                Case 22
                    SQL += " AND COD_AJ_APUR_22 = a.CodigoAjuste"
                Case 23
                    SQL += " AND COD_AJ_APUR_23 = a.CodigoAjuste"
                Case 24
                    SQL += " AND COD_AJ_APUR_24 = a.CodigoAjuste"
                Case 25
                    SQL += " AND COD_AJ_APUR_25 = a.CodigoAjuste"
                Case 26
                    SQL += " AND COD_AJ_APUR_26 = a.CodigoAjuste"
                Case 27
                    SQL += " AND COD_AJ_APUR_27 = a.CodigoAjuste"
                Case 28
                    SQL += " AND COD_AJ_APUR_28 = a.CodigoAjuste"
                Case 30
                    SQL += " AND COD_AJ_APUR_30 = a.CodigoAjuste"
                Case 31
                    SQL += " AND COD_AJ_APUR_31 = a.CodigoAjuste"
                Case 32
                    SQL += " AND COD_AJ_APUR_32 = a.CodigoAjuste"
                Case 33
                    SQL += " AND COD_AJ_APUR_33 = a.CodigoAjuste"
                Case 34
                    SQL += " AND COD_AJ_APUR_34 = a.CodigoAjuste"
                Case 35
                    SQL += " AND COD_AJ_APUR_35 = a.CodigoAjuste"
                Case 40
                    SQL += " AND COD_AJ_APUR_40 = a.CodigoAjuste"
                Case 41
                    SQL += " AND COD_AJ_APUR_41 = a.CodigoAjuste"
                Case 42
                    SQL += " AND COD_AJ_APUR_42 = a.CodigoAjuste"
                Case 43
                    SQL += " AND COD_AJ_APUR_43 = a.CodigoAjuste"
                Case 44
                    SQL += " AND COD_AJ_APUR_44 = a.CodigoAjuste"
                Case 45
                    SQL += " AND COD_AJ_APUR_45 = a.CodigoAjuste"
                Case 46
                    SQL += " AND COD_AJ_APUR_46 = a.CodigoAjuste"
                Case 47
                    SQL += " AND COD_AJ_APUR_47 = a.CodigoAjuste"
                Case 48
                    SQL += " AND COD_AJ_APUR_48 = a.CodigoAjuste"
                Case 52
                    SQL += " AND COD_AJ_APUR_52 = a.CodigoAjuste"
                Case 53
                    SQL += " AND COD_AJ_APUR_53 = a.CodigoAjuste"
                Case 54
                    SQL += " AND COD_AJ_APUR_54 = a.CodigoAjuste"

                Case Else
                    DESCR_COMPL_AJ = ""
                    Observacao = ""
                    FundamentacaoLegalParaGIA = ""
                    ' DB2 is already open at this point. Finally still closes it.
                    Exit Sub
            End Select

            cmd2.CommandText = SQL

            RS = cmd2.ExecuteReader
            ' Only the first match is used. With no match, the outputs keep whatever the caller
            ' passed in, which is empty strings in both insert methods.
            If RS.Read Then
                DESCR_COMPL_AJ = RS("DESCR_COMPL_AJ").ToString.Trim
                FundamentacaoLegalParaGIA = RS("FundamentacaoLegalParaGIA").ToString.Trim
                Observacao = RS("Observacao").ToString.Trim
            End If
            RS.Close()

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Builds a description of the adjustment code for one OrigemTela. It joins every column of the
    ''' first row found with " | " after each value, so six columns give "v1 | v2 | v3 | v4 | v5 |
    ''' v6 | ". It returns "" on any error.
    ''' </summary>
    Public Function Recupera_CodAjuste(ByVal OrigemTela As String, ByVal CaixaEntrada As String) As String

        Recupera_CodAjuste = ""

        Try
            DB2.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB2.State = ConnectionState.Closed Then
                DB2.Open()
            End If

            cmd2.Connection = DB2


            cmd2.Parameters.Clear()
            SQL = " Select  "
            ' The column name is built from Val(OrigemTela). For example, "15" selects and filters
            ' r.COD_AJ_APUR_15.
            SQL += " r.COD_AJ_APUR_" & Val(OrigemTela) & ", "
            SQL += " e.DescricaoPropria,"
            SQL += " e.COD_AJ_APUR,"
            SQL += " e.DESCR_COMPL_AJ,"
            SQL += " e.FundamentacaoLegalParaGIA,"
            SQL += " e.Observacao"
            SQL += " From TORROREXCodAjusteE111 e"
            SQL += " Left join TORROREXCaixaEntrada r on  e.CodigoAjuste = COD_AJ_APUR_" & Val(OrigemTela) & "   and r.Identificacao =?"
            AdicionaParametro(cmd2, CaixaEntrada)
            ' Because this WHERE tests the joined inbox column, code rows with no matching inbox
            ' drop out, and so do inboxes whose code is empty or null.
            SQL += " Where COD_AJ_APUR_" & Val(OrigemTela) & "  <>  '' and COD_AJ_APUR_" & Val(OrigemTela) & " is not null "

            Dim Dt As New DataSet
            cmd2.CommandText = SQL

            dtAdapter.SelectCommand = cmd2

            ' Fill with no table name puts the rows in the first table of the new DataSet, which
            ' is why the code reads Tables(0).
            dtAdapter.Fill(Dt)

            If Dt.Tables(0).Rows.Count = 0 Then

                ' This throw is caught by the general Catch below. The message is shown in a box
                ' and the function returns "".
                Throw New Exception("Código de Ajuste para a OrigemTela " & OrigemTela & " não Cadastrado.")
            Else
                For I As Integer = 0 To Dt.Tables(0).Columns.Count - 1
                    Recupera_CodAjuste = Recupera_CodAjuste & Dt.Tables(0).Rows(0).Item(I).ToString & " | "
                Next
            End If

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Like ExcluirRegistroPaieFilho, but both deletes are limited to the OrigemTela field. Rows
    ''' with other OrigemTela values for the same document remain.
    ''' </summary>
    Public Function ExcluirRegistroPaieFilhoOriremTela(ByVal BlocoPai As String, ByVal BlocoFilho As String) As Boolean
        ExcluirRegistroPaieFilhoOriremTela = False
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = " DELETE FROM " & BlocoFilho
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += " AND OrigemTela =?"
            AdicionaParametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            cmd.Parameters.Clear()
            SQL = "DELETE " & BlocoPai
            SQL += " where CaixaEntrada = ?"
            AdicionaParametro(cmd, CaixaEntrada)

            SQL += " and ANO=" & Val(Ano)
            SQL += " AND MES=" & Val(Mes)
            SQL += " AND CHV_CFE=?"
            AdicionaParametro(cmd, CHV_CFE)
            SQL += " AND OrigemTela =?"
            AdicionaParametro(cmd, OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirRegistroPaieFilhoOriremTela = True

        Catch Ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' A Nothing value becomes an empty string, and every value is bound as a string. OLE DB binds
    ''' '?' markers by position, so the "?" name plays no part in matching.
    ''' </summary>
    Private Sub AdicionaParametro(ByVal Comando As OleDbCommand, ByVal Valor As String)
        Comando.Parameters.AddWithValue("?", If(Valor, String.Empty))
    End Sub


End Class
