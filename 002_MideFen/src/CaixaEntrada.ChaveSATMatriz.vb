' Reads RFDCaixaEntrada to find the one SAT query key shared by all inboxes, and to resolve a CNPJ
' to the branch flagged as its federal head office. Both methods use the class's shared DB, cmd,
' SQL and RS. Each opens DB if it is closed and closes it in Finally, so a caller's open
' connection ends up closed. ModoSilencioso decides whether errors show a message box or are
' thrown.
Imports System.Data.OleDb
Imports RalvaNia.WSMonitor

Partial Public Class CaixaEntrada


    Public Function RetornaQtdeCaixasSemChaveConsultaSATSefaz() As String
        'Ticket #T3103288

        RetornaQtdeCaixasSemChaveConsultaSATSefaz = ""
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim QtdeCaixas As Integer = 0

            Dim LimparChaveConsultaSATSefaz As Boolean = False

            SQL = "select ChaveConsultaSATSefaz from RFDCaixaEntrada (NOLOCK) group by ChaveConsultaSATSefaz"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            ' A blank key, including NULL (which ToString turns into empty), stops the scan;
            ' otherwise the last distinct key is kept and counted.
            Do While RS.Read
                If RS("ChaveConsultaSATSefaz").ToString.Trim.Length = 0 Then
                    LimparChaveConsultaSATSefaz = True
                    Exit Do
                End If

                RetornaQtdeCaixasSemChaveConsultaSATSefaz = RS("ChaveConsultaSATSefaz").ToString.Trim
                QtdeCaixas = QtdeCaixas + 1
            Loop
            RS.Close()

            ' A key is returned only when exactly one distinct nonblank value exists: {"A"} gives
            ' "A", while {"A","B"} gives empty.
            If LimparChaveConsultaSATSefaz Or (QtdeCaixas <> 1) Then RetornaQtdeCaixasSemChaveConsultaSATSefaz = ""

        Catch erro As OleDbException
            ' In silent mode the error is rethrown; otherwise it is shown and the function returns
            ' empty.
            If ModoSilencioso = True Then
                Throw New Exception(erro.Message.Trim)
            Else
                MsgBox("Aviso do Banco de Dados: " & erro.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        Catch ex As Exception
            If ModoSilencioso = True Then
                Throw New Exception(ex.Message.Trim)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function


    Public Function TrazerCNPJConsideradoMatriz(ByVal CNPJ As String) As String
        ' Example: "12345678000199" is matched against rows whose Identificacao starts with
        ' "12345678".
        Dim CNPJLocalizar As String = Mid(CNPJ, 1, 8)
        Dim CNPJRetorno As String = CStr(True)
        TrazerCNPJConsideradoMatriz = ""

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim Qtde As Integer = 0
            SQL = "select Identificacao from RFDCaixaEntrada (nolock)"
            ' OleDb binds the ? by position, so the parameter name is not used.
            SQL = SQL & " where left(Identificacao,8) = ?"
            SQL = SQL & " and isnull(ConsiderarComoMatrizFederal,'N') = 'S'"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CNPJ", If(CNPJLocalizar, ""))
            RS = cmd.ExecuteReader
            Do While RS.Read
                Qtde = Qtde + 1
                CNPJRetorno = RS("Identificacao").ToString.Trim
            Loop
            RS.Close()
            ' With no flagged row the input CNPJ is returned, and with one row its Identificacao;
            ' more than one throws.
            If Qtde = 0 Then
                CNPJRetorno = CNPJ
            Else
                If Qtde > 1 Then Throw New Exception("Cliente Possui Mais de uma Filial Indicada como Matriz. Corrija!")
            End If
            TrazerCNPJConsideradoMatriz = CNPJRetorno
        Catch erro As OleDbException
            If ModoSilencioso = False Then MsgBox("Aviso do Banco de Dados: " & erro.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Throw
        Catch ex As Exception
            ' This is shown even in silent mode and is not rethrown, so the caller gets empty.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
#Region "Declaracao Classe"


#End Region

End Class
