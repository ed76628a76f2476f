' Validates an R4010 record by collecting one message line per problem in MensagemErro. It checks
' the rectification fields and the period, then queries the payment-identification table for
' income-nature codes that have no linked payment-info row. It returns False whenever any message
' was collected, so callers should read MensagemErro after a False result.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class R4010Funcoes


    Public Function ValidaConteudo()
        Dim retorno As Object
        retorno = True
        MensagemErro = ""

        If indRetif.Trim.Length = 0 Then MensagemErro += "Informe [1] para arquivo original ou [2] para arquivo de retificação" & vbCrLf
        ' Only the value "2" requires a receipt number; any other non-empty indRetif passes this
        ' check.
        If indRetif.Trim() = "2" And nrRecibo.Trim.Length = 0 Then MensagemErro += "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbCrLf
        ' An empty or unparseable perApur is reported with the same message as a period outside
        ' the selected competence.
        If Not IsDate(perApur) OrElse CDate(perApur).Year <> Funcoes.MyVal(Ano) OrElse CDate(perApur).Month <> Funcoes.MyVal(Mes) Then MensagemErro += "Período da Apuração informado não é  mesmo da Competência selecionada." & vbCrLf

        'se todos os códigos de natureza do rendimento existem e não estão duplicados
        'lerá a tabela R4010REINFIdePgto, verificando se existe algum cod. nat rendimento sem o respectivo Sequencial_idePgto nas infos
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " natRend "
            SQL += " from R4010REINFIdePgto b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            ' In SQL Server, SUBSTRING with start 0 and length 8 yields the first 7 characters, so
            ' this matches Mid(CaixaEntrada, 1, 7) bound below.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and not exists ("
            ' Keeps idePgto rows that have no infoPgto row with the same ID and a
            ' Sequencial_idePgto equal to their Sequencial.
            SQL += "    select 1 from R4010REINFInfoPgto a where a.ID = b.ID and a.Sequencial_idePgto = b.Sequencial"
            SQL += " ) "

            cmd.CommandText = SQL
            ' The ? placeholders are positional, so parameters must be added in the same order as
            ' ID, Ano, Mes and CaixaEntrada appear.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(Me.CaixaEntrada, 1, 7))
            RS = cmd.ExecuteReader

            While RS.Read
                MensagemErro += "Código da Natureza do rendimento " & RS("natRend").ToString.Trim & " sem Informações relativas ao rendimento pago/creditado." & vbCrLf
            End While
            RS.Close()

        Catch ex As Exception
            ' Any database failure reaches the caller as a plain Exception carrying the original
            ' message.
            Throw New Exception("Mensagem: " & ex.Message)

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Field errors and missing payment info both end up in MensagemErro, so either one makes
        ' the result False.
        If MensagemErro.Length > 0 Then
            retorno = False
        End If

        Return retorno
    End Function

End Class
