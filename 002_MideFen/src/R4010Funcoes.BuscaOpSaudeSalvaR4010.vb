' Loads the sub-groups of an R4010 record from the centralizing database into one DataSet per
' group, and saves the main record and its dependents grid. Every method shares the class's
' connection DB, command cmd, adapter dtAdapter and SQL string, plus the key fields ID, Ano, Mes
' and CaixaEntrada, which must be set before a call. Each method opens DB only if it is closed,
' binds positional parameters through AdicionaParametro in placeholder order, and closes DB in
' Finally, so calls cannot overlap on the shared objects. The two save methods replace stored rows
' by deleting and then inserting inside one transaction.
Imports System.Data.OleDb
Imports ConsoleApplication1


Partial Public Class R4010Funcoes

#Region "Campos da tabela"
#End Region

#Region "Grupo infoPgtoExt"
    ''' <summary>
    ''' Fills the InfoPgtoExt table of DataSetInfoPgtoExt with the rows for the current record whose
    ''' Sequencial_idePgto and Sequencial_infoPgto equal the two arguments. Errors reach the caller
    ''' as a plain Exception whose message carries a prefix and the original text; the original
    ''' exception type is not kept.
    ''' </summary>
    Public Sub BuscaRegistroIDR4010InfoPgtoExt(Sequencial_idePgto As String, Sequencial_infoPgto As String)
        Try

            ' Clear empties every table in the DataSet first, so a repeated call does not add to
            ' the rows of the previous one.
            DataSetInfoPgtoExt.Clear()

            ' The connection is opened only when its state is Closed. The Finally block closes it
            ' even if it was already open before the call, so a caller cannot keep DB open across
            ' these methods.
            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " indNIF,"
            SQL += " nifBenef,"
            SQL += " frmTribut,"
            SQL += " dscLograd,"
            SQL += " nrLograd,"
            SQL += " complem,"
            SQL += " bairro,"
            SQL += " cidade,"
            SQL += " estado,"
            SQL += " codPostal,"
            SQL += " telef"
            SQL += " from R4010REINFInfoPgtoExt b with (NOLOCK)"
            ' OleDb placeholders are positional, so the AdicionaParametro calls below must follow
            ' the order of the question marks here: ID, Ano, Mes, mailbox prefix, then the two
            ' sequence arguments.
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            ' In SQL Server, SUBSTRING with start 0 and length 8 covers positions 0 to 7 and
            ' returns only characters 1 to 7. This matches Mid(CaixaEntrada, 1, 7) below, so a
            ' stored "ABCDEFGHIJ" is compared as "ABCDEFG".
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            ' ID is fixed by the filter, so in practice the rows come back in ascending Sequencial
            ' order.
            SQL += " order by ID, Sequencial asc "
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_idePgto)
            AdicionaParametro(Sequencial_infoPgto)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoPgtoExt, "InfoPgtoExt")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Clearing the parameters here leaves the shared cmd empty for the next method, even
            ' when Fill throws.
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Sub
#End Region

#Region "Grupo IdeOpSaude"
    ''' <summary>
    ''' Loads every IdeOpSaude row of the current record into DataSetIdeOpSaude, table "IdeOpSaude".
    ''' Unlike the other loaders it takes no sequence argument, so it returns the full list whose
    ''' Sequencial values can then be passed to the InfoReemb, InfoDependPl and InfoReembDep
    ''' loaders.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010IdeOpSaude()
        Try

            DataSetIdeOpSaude.Clear()

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            SQL = "select "
            SQL += " Sequencial,"
            SQL += " nrInscOperadora,"
            SQL += " regANS,"
            SQL += " vlrSaude"
            SQL += " from R4010REINFIdeOpSaude b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            ' Same 7-character mailbox prefix comparison as the other queries; the fourth
            ' parameter must be Mid(CaixaEntrada, 1, 7).
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetIdeOpSaude, "IdeOpSaude")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Sub
#End Region

#Region "Grupo infoReemb"
    ''' <summary>
    ''' Loads the InfoReemb rows of the current record whose Sequencial_ideOpSaude equals the
    ''' argument into DataSetInfoReemb. An argument matching no row leaves the table empty rather
    ''' than raising an error.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoReemb(Sequencial_ideOpSaude As String)
        Try

            DataSetInfoReemb.Clear()

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_ideOpSaude,"
            SQL += " tpInscPrestador,"
            SQL += " nrInscPrestador,"
            SQL += " vlrReemb,"
            SQL += " vlrReembAnt"
            SQL += " from R4010REINFInfoReemb b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_ideOpSaude = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            ' Fifth parameter, bound to the Sequencial_ideOpSaude placeholder, which comes last in
            ' the WHERE clause.
            AdicionaParametro(Sequencial_ideOpSaude)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoReemb, "InfoReemb")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Sub
#End Region

#Region "Grupo infoDependPl"
    ''' <summary>
    ''' Loads the InfoDependPl rows of the current record whose Sequencial_ideOpSaude equals the
    ''' argument into DataSetInfoDependPl. It has the same shape as the InfoReemb loader, with the
    ''' dependent's cpfDep and vlrSaude columns in place of provider and reimbursement fields.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoDependPl(Sequencial_ideOpSaude As String)
        Try

            DataSetInfoDependPl.Clear()

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_ideOpSaude,"
            SQL += " cpfDep,"
            SQL += " vlrSaude "
            SQL += " from R4010REINFInfoDependPl b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_ideOpSaude = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_ideOpSaude)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoDependPl, "InfoDependPl")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Sub
#End Region

#Region "Grupo infoReembDep"
    ''' <summary>
    ''' Loads InfoReembDep rows filtered by two levels: Sequencial_ideOpSaude and
    ''' Sequencial_infoDependPl. To get the reimbursements of one dependent, both values must be
    ''' passed in this order, matching the two final placeholders.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoReembDep(Sequencial_ideOpSaude As String, Sequencial_infoDependPl As String)
        Try

            DataSetInfoReembDep.Clear()

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_ideOpSaude,"
            SQL += " Sequencial_infoDependPl,"
            SQL += " tpInscPrestador,"
            SQL += " nrInscPrestador,"
            SQL += " vlrReemb,"
            SQL += " vlrReembAnt"
            SQL += " from R4010REINFInfoReembDep b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_ideOpSaude = ?"
            SQL += " and Sequencial_infoDependPl = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_ideOpSaude)
            AdicionaParametro(Sequencial_infoDependPl)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoReembDep, "InfoReembDep")
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Sub
#End Region

#Region "Salar R4010"
    ''' <summary>
    ''' Replaces the stored R4010REINF row for ID, Ano and Mes with one built from the class fields,
    ''' in a single transaction. The return type is undeclared (Object); it returns True only after
    ''' commit, and every failure is raised as an exception rather than returned as False.
    ''' </summary>
    Public Function SalvaR4010()
        Dim trans As OleDbTransaction = Nothing
        Try

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            ' The delete and the insert share this transaction, so a failed insert cannot leave
            ' the record deleted.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            ' The delete does not filter on CaixaEntrada, so it removes rows for this ID and
            ' period whatever their mailbox. The insert then stores the current CaixaEntrada.
            SQL = "delete R4010REINF "
            SQL += "where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "insert into R4010REINF ("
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
            SQL += "cpfBenef, "
            SQL += "nmBenef, "
            SQL += "ideEvtAdic, "
            SQL += "Usuario,"
            SQL += "DataHoraCriacao,"
            SQL += "XMLEvt"
            SQL += ") values ("
            SQL += "?,?,?,?,?,?,"
            ' perApur is written into the SQL text through Funcoes.SQLDate instead of a
            ' placeholder. It therefore takes no AdicionaParametro call: 6 placeholders come
            ' before it, 9 after it, and 1 after GETDATE(), for 16 parameters in all.
            SQL += Funcoes.SQLDate(perApur, "S", "date") & ","
            SQL += "?,?,?,?,?,?,?,?,?,"
            ' DataHoraCriacao takes the database server's clock, not the client's.
            SQL += "GETDATE(),"
            SQL += "?)"
            cmd.Parameters.Clear()
            AdicionaParametro(CaixaEntrada)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(ID)
            AdicionaParametro(indRetif)
            AdicionaParametro(nrRecibo)
            AdicionaParametro(tpInsc)
            AdicionaParametro(nrInsc)
            AdicionaParametro(natJur)
            AdicionaParametro(tpInscEstab)
            AdicionaParametro(nrInscEstab)
            AdicionaParametro(cpfBenef)
            ' The beneficiary name is stored without leading or trailing spaces.
            AdicionaParametro(nmBenef.Trim)
            AdicionaParametro(ideEvtAdic)
            AdicionaParametro(Usuario)
            AdicionaParametro(XMLEvt)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            trans.Commit()

            Return True
        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            ' After Commit or Rollback, OleDbTransaction.Connection returns Nothing, so this
            ' rollback runs only when an exception struck before the commit. On success it is
            ' skipped.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then
                trans.Rollback()
            End If
            ' Detaches the finished transaction from the shared cmd; otherwise the next method
            ' using cmd would still point at it.
            cmd.Transaction = Nothing
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Function


#End Region

#Region "Salar Grid R4010IdeDep"
    ''' <summary>
    ''' Replaces all R4010REINFIdeDep rows of the current record with one row per grid row, read
    ''' from the cells "Sequencial", "cpfDep", "relDep" and "descrDep". An empty grid deletes the
    ''' stored dependents and inserts nothing. It returns True after commit and raises an exception
    ''' on failure.
    ''' </summary>
    Public Function SalvaGridR4010IdeDep(datagridview1 As Windows.Forms.DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try

            If Not (DB.State = ConnectionState.Closed) Then
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            ' Here the parameter order differs from the loaders: ID, mailbox prefix, Ano, Mes. The
            ' AdicionaParametro calls follow that order.
            SQL = "delete R4010REINFIdeDep "
            SQL = SQL & " where  ID = ?"
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL = SQL & " and Ano = ?"
            SQL = SQL & " and Mes = ?"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Each row runs its own INSERT inside the same transaction, so one failing row rolls
            ' back the delete and all earlier inserts.
            For i As Integer = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFIdeDep ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "cpfDep,"
                SQL += "relDep,"
                SQL += "descrDep"
                SQL += ") values ("
                SQL += "?,?,?,?,?,?,?,?"
                SQL += ")"
                cmd.Parameters.Clear()
                ' The insert stores the full CaixaEntrada, while the delete above matched only its
                ' first 7 characters.
                AdicionaParametro(CaixaEntrada)
                AdicionaParametro(Ano)
                AdicionaParametro(Mes)
                AdicionaParametro(ID)
                ' Cell values are converted with ToString and bound as text, whatever type the
                ' grid column holds.
                AdicionaParametro(datagridview1.Rows(i).Cells("Sequencial").Value.ToString)
                AdicionaParametro(datagridview1.Rows(i).Cells("cpfDep").Value.ToString)
                AdicionaParametro(datagridview1.Rows(i).Cells("relDep").Value.ToString)
                AdicionaParametro(datagridview1.Rows(i).Cells("descrDep").Value.ToString)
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
            ' Rolls back only when Commit was not reached, using the same Connection check as
            ' SalvaR4010.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            cmd.Parameters.Clear()
            If (DB.State = ConnectionState.Open) Then

                DB.Close()
            Else

            End If
        End Try
    End Function
#End Region


End Class
