Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class R4020Funcoes

    ''' <summary>
    ''' Loads the external-payment fields of one infoPgto into the infoPgtoExt_* fields.
    ''' GeraR4020XML reads those fields right after this call to decide whether to write
    ''' infoPgtoExt.
    ''' </summary>
    Public Sub BuscaRegistroIDR4020InfoPgtoExt(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try

            ' Every method here closes DB in its Finally, so each call made from the XML loop
            ' finds it closed and reopens it.
            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            ' Resetting first means that when no row matches, the fields are empty rather than
            ' left over from the previous infoPgto. The blank indNIF then makes GeraR4020XML skip
            ' the block.
            infoPgtoExt_indNIF = String.Empty
            infoPgtoExt_nifBenef = String.Empty
            infoPgtoExt_relFontPg = String.Empty
            infoPgtoExt_frmTribut = String.Empty
            infoPgtoExt_dscLograd = String.Empty
            infoPgtoExt_nrLograd = String.Empty
            infoPgtoExt_complem = String.Empty
            infoPgtoExt_bairro = String.Empty
            infoPgtoExt_cidade = String.Empty
            infoPgtoExt_estado = String.Empty
            infoPgtoExt_codPostal = String.Empty
            infoPgtoExt_telef = String.Empty

            SQL = "select * "

            SQL += " from R4020REINFInfoPgto b with (NOLOCK)"

            ' Values are wrapped by Funcoes.aspas and embedded as literals in the SQL text, unlike
            ' the ? markers used by the delete methods.
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            ' This is the same seven-character inbox match the deletes use, so reads and deletes
            ' address the same rows.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader()

            ' When several rows match, each pass overwrites the fields, so the last row read wins.
            ' A DBNull column becomes "" through ToString.
            Do While RS.Read()

                infoPgtoExt_indNIF = RS("infoPgtoExt_indNIF").ToString.Trim
                infoPgtoExt_nifBenef = RS("infoPgtoExt_nifBenef").ToString.Trim
                infoPgtoExt_relFontPg = RS("infoPgtoExt_relFontPg").ToString.Trim
                infoPgtoExt_frmTribut = RS("infoPgtoExt_frmTribut").ToString.Trim
                infoPgtoExt_dscLograd = RS("infoPgtoExt_dscLograd").ToString.Trim
                infoPgtoExt_nrLograd = RS("infoPgtoExt_nrLograd").ToString.Trim
                infoPgtoExt_complem = RS("infoPgtoExt_complem").ToString.Trim
                infoPgtoExt_bairro = RS("infoPgtoExt_bairro").ToString.Trim
                infoPgtoExt_cidade = RS("infoPgtoExt_cidade").ToString.Trim
                infoPgtoExt_estado = RS("infoPgtoExt_estado").ToString.Trim
                infoPgtoExt_codPostal = RS("infoPgtoExt_codPostal").ToString.Trim
                infoPgtoExt_telef = RS("infoPgtoExt_telef").ToString.Trim

            Loop

            ' The reader is closed before the connection closes and before the shared cmd serves
            ' the next lookup.
            RS.Close()

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            ' Because the connection is closed here, callers cannot keep it open across calls.
            ' Each method reopens it on entry.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Refills DataSetInfoProcRet with the infoProcRet rows of one infoPgto, selected by the
    ''' object's ID, Ano, Mes and inbox prefix plus both sequences. GeraR4020XML calls this once per
    ''' infoPgto and iterates Tables(0) right after, so each call must replace the previous
    ''' contents.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4020InfoProcRet(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try

            ' Clear removes the rows of every table in the dataset. Without it, Fill would append
            ' this infoPgto's rows to the rows left by the previous call, and the XML would repeat
            ' them.
            DataSetInfoProcRet.Clear()

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            SQL = "select "

            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpProcRet,"
            SQL += " nrProcRet,"
            SQL += " codSusp,"
            SQL += " vlrBaseSuspIR,"
            SQL += " vlrNIR,"
            SQL += " vlrDepIR,"
            SQL += " vlrBaseSuspCSLL,"
            SQL += " vlrNCSLL,"
            SQL += " vlrDepCSLL,"
            SQL += " vlrBaseSuspCofins,"
            SQL += " vlrNCofins,"
            SQL += " vlrDepCofins,"
            SQL += " vlrBaseSuspPP,"
            SQL += " vlrNPP,"
            SQL += " vlrDepPP"

            SQL += " from R4020REINFInfoProcRet b with (NOLOCK)"

            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            ' ID is fixed by the filter, so rows come back in Sequencial order, and that is the
            ' order in which infoProcRet elements are written.
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL

            ' The adapter reuses the shared cmd. Fill leaves an already open connection open, so
            ' the Finally below is what closes it.
            dtAdapter.SelectCommand = cmd

            'ABRE OS REGISTROS E COLOCA NO DATASET.
            dtAdapter.Fill(DataSetInfoProcRet, "InfoProcRet")

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the infoProcRet lookup, for ideAdv rows. GeraR4020XML calls it only inside
    ''' despProcJud, that is, only when vlrDespCustas is above zero.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4020InfoProcJudIdeAdv(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try

            ' Clear keeps rows from the previous infoPgto from being appended to this one's in the
            ' "InfoProcJudIdeAdv" table.
            DataSetInfoProcJudIdeAdv.Clear()

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            SQL = "select "

            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpInscAdv,"
            SQL += " nrInscAdv,"
            SQL += " vlrAdv"

            SQL += " from R4020REINFInfoProcJudIdeAdv b with (NOLOCK)"

            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd

            'ABRE OS REGISTROS E COLOCA NO DATASET.
            dtAdapter.Fill(DataSetInfoProcJudIdeAdv, "InfoProcJudIdeAdv")

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites XMLEvt on the R4020REINF header. It matches ID, Ano and Mes only, with no inbox
    ''' filter. It returns True even when no row matches, because the update count is not checked;
    ''' any failure is thrown instead.
    ''' </summary>
    Public Function SalvaXML()

        Try

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            SQL = "update R4020REINF set "
            ' XMLEvt holds whatever the object has at this moment. GeraR4020XML is the method here
            ' that loads the signed text into it, so it must run before this save for the new XML
            ' to be stored.
            SQL = SQL & " XMLEvt = " & Funcoes.aspas(XMLEvt)
            SQL = SQL & " where ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Replaces the header row by deleting and then inserting inside one transaction. If the insert
    ''' fails, the delete is undone and the old row survives. Returns True or throws.
    ''' </summary>
    Public Function SalvaR4020()

        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            ' OLE DB refuses to run a command on a connection with a pending transaction unless
            ' the command is enlisted, so cmd.Transaction must be set before either statement
            ' runs.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans

            ' The delete matches ID, Ano and Mes without CaixaEntrada, so a header with those
            ' three values is removed whatever its inbox.
            SQL = "delete R4020REINF "
            SQL = SQL & "where ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            SQL = "insert into R4020REINF ("
            SQL += "CaixaEntrada, "
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "ID, "
            SQL += "indRetif, "
            SQL += "nrRecibo, "
            SQL += "perApur, "
            SQL += "tpInsc, "
            SQL += "nrInsc, "
            SQL += "natJur, "
            SQL += "tpInscEstab, "
            SQL += "nrInscEstab, "
            SQL += "cnpjBenef, "
            SQL += "nmBenef, "
            SQL += "isenImun, "
            SQL += "ideEvtAdic, "
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt,"
            SQL += "OrigemRegistro,"
            SQL += "ReferenciaOrigemRegistro"
            SQL += ") values ("

            SQL = SQL & Funcoes.aspas(Me.CaixaEntrada) & ","
            SQL = SQL & Funcoes.aspas(Ano) & ","
            SQL = SQL & Funcoes.aspas(Mes) & ","

            SQL = SQL & Funcoes.aspas(ID) & ","
            SQL = SQL & Funcoes.aspas(indRetif) & ","
            SQL = SQL & Funcoes.aspas(nrRecibo) & ","

            ' perApur is the only value sent as a date rather than quoted text. GeraR4020XML later
            ' parses the same field with CDate and writes only year and month.
            SQL = SQL & Funcoes.SQLDate(perApur, "S", "date") & ","

            SQL = SQL & Funcoes.aspas(tpInsc) & ","
            SQL = SQL & Funcoes.aspas(nrInsc) & ","
            SQL = SQL & Funcoes.aspas(natJur) & ","
            SQL = SQL & Funcoes.aspas(tpInscEstab) & ","
            SQL = SQL & Funcoes.aspas(nrInscEstab) & ","
            SQL = SQL & Funcoes.aspas(cnpjBenef) & ","
            ' nmBenef is trimmed before saving and must not be Nothing.
            SQL = SQL & Funcoes.aspas(nmBenef.Trim()) & ","

            SQL = SQL & Funcoes.aspas(isenImun) & ","
            SQL = SQL & Funcoes.aspas(ideEvtAdic) & ","
            SQL = SQL & Funcoes.aspas(Usuario) & ","

            ' Because the old row was deleted, each save stamps a fresh creation time from the
            ' database server's clock.
            SQL += "GETDATE(),"

            SQL = SQL & Funcoes.aspas(XMLEvt) & ","

            SQL = SQL & Funcoes.aspas(OrigemRegistro) & ","
            SQL = SQL & Funcoes.aspas(ReferenciaOrigemRegistro) & ")"

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            trans.Commit()

            Return True

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            ' Commit detaches the transaction, so Connection is Nothing afterwards and Rollback is
            ' skipped. When an exception stops the work before Commit, Connection is still set and
            ' both statements are undone.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then
                trans.Rollback()
            End If
            ' cmd is shared by every method in the class. Clearing the transaction keeps later
            ' calls from running under one that has already ended.
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try


    End Function

    ''' <summary>
    ''' The next event ID, made as R2010Funcoes.BuscaUltimoIDR2010 makes it: the last five digits of
    ''' the highest ID in R4020REINF plus one, five digits wide; "00001" for an empty table.
    ''' </summary>
    Public Function BuscaUltimoIDR4020()

        Try
            ' Starting from "" lets the check below tell that no row was read, which happens when
            ' the table is empty.
            BuscaUltimoIDR4020 = ""
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' SQL Server converts the five-character text to a number before adding 1. For
            ' example, an ID ending in "00042" gives 43, and an empty or null ID gives 1.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R4020REINF order by ID desc "

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ' PadLeft restores the zeros the arithmetic dropped: 43 becomes "00043". It never
                ' shortens, so 100000 stays six digits.
                BuscaUltimoIDR4020 = CStr(RS("NovoID").ToString.PadLeft(5, "0"))
            End While
            RS.Close()
            If BuscaUltimoIDR4020.ToString = "" Then
                BuscaUltimoIDR4020 = "00001"
            End If

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Replaces every idePgto row of this ID, period and inbox prefix with one row per grid row,
    ''' inside one transaction. Child infoPgto, infoProcRet and ideAdv rows are not touched, so they
    ''' keep pointing at their Sequencial_idePgto values.
    ''' </summary>
    Public Function SalvaGridR4020IdePgto(ByVal datagridview1 As DataGridView)

        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()

            End If

            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans

            SQL = "delete R4020REINFIdePgto "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            ' The delete matches only the inbox prefix, while the inserts below store the full
            ' CaixaEntrada.
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(Me.CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            ' Each row counted here is inserted, so each must have non-Nothing values in its
            ' Sequencial, natRend and observ cells. An exception on any row rolls back the delete
            ' and all earlier inserts.
            For i As Integer = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4020REINFIdePgto ("

                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"

                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "natRend,"
                SQL += "observ"

                SQL += ") values ("

                SQL = SQL & Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","

                SQL = SQL & Funcoes.aspas(ID) & ","
                ' Cells are looked up by column name, so the grid must have columns named
                ' Sequencial, natRend and observ.
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("natRend").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("observ").Value.ToString())

                SQL += ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            trans.Commit()

            Return True

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            ' Same commit check as in SalvaR4020. Rollback runs only when the loop or the delete
            ' failed before Commit.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then
                trans.Rollback()
            End If
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

End Class
