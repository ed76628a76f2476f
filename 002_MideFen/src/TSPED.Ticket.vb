Imports System.Data.OleDb

Partial Public Class TSPED

    ''' <summary>
    ''' Returns the tickets of one document (by its access key) as one pipe-delimited string and
    ''' sets StatusTicket the same way, row for row. On no match or any error both come back empty.
    ''' </summary>
    Public Function RetornaNumeroTicketGerado(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, ByVal ChaveAcessoDOC As String, ByRef StatusTicket As String) As String
        Dim ObjConta As New OleDb.OleDbConnection
        Dim ObjConsulta As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim Ticket As String = ""

        ' StatusTicket is cleared before the Try, so no value from an earlier call survives, even
        ' when the connection fails to open.
        StatusTicket = ""
        Try
            ObjConta.ConnectionString = ConnectionStringDB
            ObjConsulta.Connection = ObjConta
            If ObjConta.State = ConnectionState.Closed Then
                ObjConta.Open()
            End If

            ' OLE DB binds each "?" by position and ignores the parameter names, so the two
            ' AddWithValue calls below must stay in this order.
            ObjConsulta.CommandText = "select Ticket, Status from TORROREXTurboSpedTicket t with (NOLOCK) where CaixaEntrada = ? and ChaveAcessoDOC = ?"
            ' A Nothing argument is sent as an empty string and then matches only rows whose value
            ' is empty.
            ObjConsulta.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ObjConsulta.Parameters.AddWithValue("@ChaveAcessoDOC", If(ChaveAcessoDOC, ""))
            reader = ObjConsulta.ExecuteReader()

            While reader.Read
                ' Each value gets a trailing pipe, so two rows give "101|102|". Splitting on "|"
                ' leaves an empty last item, and item i of both strings belongs to the same row.
                Ticket = Ticket & reader.Item("Ticket").ToString.Trim & "|"
                StatusTicket = StatusTicket & reader.Item("Status").ToString.Trim & "|"
            End While
            reader.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on every path, including after an error message.
            If ObjConta.State = ConnectionState.Open Then
                ObjConta.Close()
            End If
        End Try

        Return Ticket

    End Function

End Class
