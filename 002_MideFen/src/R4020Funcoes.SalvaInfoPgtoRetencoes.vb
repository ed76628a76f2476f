Imports System.Data.OleDb
Imports System.Security.Cryptography

Imports System.Security
Imports CrystalDecisions.CrystalReports.Engine
Imports RalvaNia.TORROREXMonitorServices
Imports System.Web.Services.Protocols
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Office2010.Word
Imports System.Runtime.CompilerServices


Imports RalvaNia
Imports RestSharp

Partial Public Class R4020Funcoes



    ''' <summary>
    ''' Replaces one R4020REINFIdePgto row, matched by period, ID and trimmed Sequencial, with a
    ''' fresh insert holding natRend and observ. Both statements share a transaction, so a failed
    ''' insert restores the old row. Only this table is touched: R4020REINFInfoPgto rows under the
    ''' same Sequencial_idePgto stay. Every argument is trimmed, so a Nothing argument throws before
    ''' the transaction begins.
    ''' </summary>
    Public Function SalvaItemR4020IdePgto(Sequencial As String, natRend As String, observ As String)
        Dim trans As OleDbTransaction = Nothing

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB


            ' The shared cmd must be enlisted in the transaction, or OleDb rejects commands on a
            ' connection that has a pending local transaction.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4020REINFIdePgto "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            ' The same trimmed Sequencial is used by the delete and the insert, so " 3 " both
            ' matches and is stored as "3".
            SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial.Trim)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' The insert lists CaixaEntrada, Ano, Mes and ID from class members, followed by the
            ' three trimmed arguments in column order.
            SQL = "insert into R4020REINFIdePgto ("
            SQL &= "CaixaEntrada,"
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "ID,"
            SQL &= "Sequencial,"
            SQL &= "natRend,"
            SQL &= "observ"
            SQL &= ") values ("

            SQL &= Funcoes.aspas(CaixaEntrada) & ","
            SQL &= Funcoes.aspas(Ano) & ","
            SQL &= Funcoes.aspas(Mes) & ","
            SQL &= Funcoes.aspas(ID) & ","
            SQL &= Funcoes.aspas(Sequencial.Trim) & ","
            SQL &= Funcoes.aspas(natRend.Trim) & ","
            SQL &= Funcoes.aspas(observ.Trim)
            SQL &= ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Commit sets trans.Connection to Nothing, so the Finally check skips Rollback after
            ' success.
            trans.Commit()
            Return True

        Catch ex As OleDbException
            ' The rethrow keeps only the prefixed message; True is returned only on success, and
            ' errors surface as exceptions, never as False.
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' Rollback only when a transaction was begun and not committed, restoring the deleted
            ' row. cmd is then detached, and DB is closed even if it was open on entry.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Replaces all R4020REINFInfoPgto rows of one payment with the grid rows in one transaction.
    ''' The key comes from row 0, so an empty grid throws before the transaction begins. Because
    ''' whole rows are deleted, the retencoes_*, infoProcJud_* and infoPgtoExt_* columns written by
    ''' the UPDATE methods are lost and must be saved again after this call.
    ''' </summary>
    Public Function SalvaGridR4020InfoPgto(datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Only the idePgto key is read, so the delete removes every InfoPgto row under it,
            ' whatever its Sequencial. A row missing from the grid is therefore gone after the
            ' commit.
            Dim Sequencial_idePgto As String = datagridview1.Rows.Item(0).Cells("Sequencial_idePgto").Value.ToString()


            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4020REINFInfoPgto "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Each insert takes both keys from its own row's cells.
            For i As Integer = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4020REINFInfoPgto ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_idePgto,"
                SQL &= "dtFG,"
                SQL &= "vlrBruto,"
                SQL &= "indFciScp,"
                SQL &= "nrInscFciScp,"
                SQL &= "percSCP,"
                SQL &= "indJud,"
                SQL &= "paisResidExt"
                SQL &= ") values ("

                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("Sequencial").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("Sequencial_idePgto").Value.ToString()) & ","

                ' dtFG goes through Funcoes.SQLDate with "S" and "date". vlrBruto and percSCP go
                ' through SQLDecimal, and the remaining fields through aspas.
                SQL &= Funcoes.SQLDate(datagridview1.Rows.Item(i).Cells("dtFG").Value.ToString(), "S", "date") & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("vlrBruto").Value.ToString()) & ","

                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("indFciScp").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("nrInscFciScp").Value.ToString()) & ","

                SQL &= Funcoes.SQLDecimal(datagridview1.Rows.Item(i).Cells("percSCP").Value.ToString()) & ","

                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("indJud").Value.ToString()) & ","

                SQL &= Funcoes.aspas(datagridview1.Rows.Item(i).Cells("paisResidExt").Value.ToString())
                SQL &= ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' This runs only if the transaction was not committed, undoing the delete and any
            ' earlier inserts.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' A single-row counterpart of SalvaGridR4020InfoPgto. It deletes only the row matched by
    ''' Sequencial_idePgto and Sequencial = Sequencial_infoPgto, then reinserts it from trimmed
    ''' arguments, leaving sibling rows under the same idePgto untouched. The UPDATE-only columns of
    ''' the replaced row are still lost. A Nothing argument throws at Trim, and the transaction is
    ''' rolled back.
    ''' </summary>
    Public Function SalvaItemR4020InfoPgto(Sequencial_idePgto As String, Sequencial_infoPgto As String, dtFG As String, vlrBruto As String, indFciScp As String, nrInscFciScp As String, percSCP As String, indJud As String, paisResidExt As String)
        Dim trans As OleDbTransaction = Nothing

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB


            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4020REINFInfoPgto "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            SQL = "insert into R4020REINFInfoPgto ("
            SQL &= "CaixaEntrada,"
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "ID,"
            SQL &= "Sequencial,"
            SQL &= "Sequencial_idePgto,"
            SQL &= "dtFG,"
            SQL &= "vlrBruto,"
            SQL &= "indFciScp,"
            SQL &= "nrInscFciScp,"
            SQL &= "percSCP,"
            SQL &= "indJud,"
            SQL &= "paisResidExt"
            SQL &= ") values ("

            SQL &= Funcoes.aspas(CaixaEntrada) & ","
            SQL &= Funcoes.aspas(Ano) & ","
            SQL &= Funcoes.aspas(Mes) & ","
            SQL &= Funcoes.aspas(ID) & ","


            ' Sequencial_infoPgto comes second in the argument list but fills the Sequencial
            ' column, which precedes Sequencial_idePgto in the column list.
            SQL &= Funcoes.aspas(Sequencial_infoPgto.Trim) & ","
            SQL &= Funcoes.aspas(Sequencial_idePgto.Trim) & ","

            ' Same conversions as the grid version: SQLDate for dtFG, SQLDecimal for vlrBruto and
            ' percSCP.
            SQL &= Funcoes.SQLDate(dtFG.Trim, "S", "date") & ","
            SQL &= Funcoes.SQLDecimal(vlrBruto.Trim) & ","

            SQL &= Funcoes.aspas(indFciScp.Trim) & ","
            SQL &= Funcoes.aspas(nrInscFciScp.Trim) & ","

            SQL &= Funcoes.SQLDecimal(percSCP.Trim) & ","

            SQL &= Funcoes.aspas(indJud.Trim) & ","

            SQL &= Funcoes.aspas(paisResidExt.Trim)
            SQL &= ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' After Commit the Finally check finds trans.Connection empty and skips Rollback.
            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the ten retencoes_* columns from class members onto one existing R4020REINFInfoPgto
    ''' row. It uses the same match as the other UPDATE methods and no transaction. True is returned
    ''' even when no row matches, and the call must follow any delete-and-reinsert of that row.
    ''' </summary>
    Public Function SalvaR4020Retencoes(Sequencial_idePgto As String, Sequencial_infoPgto As String)

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "UPDATE R4020REINFInfoPgto SET "

            ' The values come in pairs, a base and an amount for each of IR, Agreg, CSLL, Cofins
            ' and PP, and all are written through Funcoes.SQLDecimal.
            SQL &= " retencoes_vlrBaseIR = " & Funcoes.SQLDecimal(retencoes_vlrBaseIR) & ","
            SQL &= " retencoes_vlrIR = " & Funcoes.SQLDecimal(retencoes_vlrIR) & ","
            SQL &= " retencoes_vlrBaseAgreg = " & Funcoes.SQLDecimal(retencoes_vlrBaseAgreg) & ","
            SQL &= " retencoes_vlrAgreg = " & Funcoes.SQLDecimal(retencoes_vlrAgreg) & ","
            SQL &= " retencoes_vlrBaseCSLL = " & Funcoes.SQLDecimal(retencoes_vlrBaseCSLL) & ","
            SQL &= " retencoes_vlrCSLL = " & Funcoes.SQLDecimal(retencoes_vlrCSLL) & ","
            SQL &= " retencoes_vlrBaseCofins = " & Funcoes.SQLDecimal(retencoes_vlrBaseCofins) & ","
            SQL &= " retencoes_vlrCofins = " & Funcoes.SQLDecimal(retencoes_vlrCofins) & ","
            SQL &= " retencoes_vlrBasePP = " & Funcoes.SQLDecimal(retencoes_vlrBasePP) & ","
            SQL &= " retencoes_vlrPP = " & Funcoes.SQLDecimal(retencoes_vlrPP)

            ' This is the same period and key filter as the other UPDATEs, including the
            ' seven-character CaixaEntrada prefix match.
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

End Class
