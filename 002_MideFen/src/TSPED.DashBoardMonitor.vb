' Reads ticket data from an OLE DB database in three ways: a lookup of ticket numbers and statuses
' by issuer, series, number and month/year, and two dashboard loads that run the same stored
' procedure with function codes 'M' and 'G'. Each method opens its own connection and closes it in
' a Finally block. Database errors are shown in a message box rather than thrown, so callers get
' empty or partial results instead of an exception.
Imports System.Data.OleDb
Imports System.Windows.Forms

Imports MideFen.TORROREXMonitorFuncoes
Imports System.Xml.Serialization

Partial Public Class TSPED

    ''' <summary>
    ''' Collects every matching row by appending each trimmed value plus "|". For example, two rows
    ''' with tickets 101 and 102 return "101|102|", and StatusTicket is built in the same row order.
    ''' With no rows or on error, both stay empty.
    ''' </summary>
    Public Function RetornaNumeroTicketGerado_MOD01(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, ByVal CNPJCPFEmitente As String, ByVal Serie As String, ByVal Numero As String, ByRef StatusTicket As String, ByVal Mes As String, ByVal Ano As String) As String
        Dim ObjConta As New OleDb.OleDbConnection
        Dim ObjConsulta As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim sSQL As String = ""
        Dim Ticket As String

        ObjConta.ConnectionString = ConnectionStringDB
        ObjConsulta.Connection = ObjConta

        Ticket = ""
        StatusTicket = ""
        Try

            If ObjConta.State = ConnectionState.Closed Then
                ObjConta.Open()
            End If

            ' The "?" placeholders are positional under OLE DB. The AddWithValue calls below must
            ' keep this order, and the "@" names are ignored.
            sSQL = "select Ticket, Status from TORROREXTurboSpedTicket t with (NOLOCK)"
            sSQL &= " where CaixaEntrada = ?"
            sSQL &= " and CNPJCPFEmitente = ?"
            sSQL &= " and Serie = ?"
            sSQL &= " and Numero = ?"
            ' Mes and Ano are passed as strings and compared with the month and year of
            ' DataMovimento.
            sSQL &= " and month(DataMovimento) = ?"
            sSQL &= " and year(DataMovimento) = ?"

            ObjConsulta.CommandText = sSQL
            ' A Nothing argument becomes an empty string, so the parameter always has a value.
            ObjConsulta.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ObjConsulta.Parameters.AddWithValue("@CNPJCPFEmitente", If(CNPJCPFEmitente, ""))
            ObjConsulta.Parameters.AddWithValue("@Serie", If(Serie, ""))
            ObjConsulta.Parameters.AddWithValue("@Numero", If(Numero, ""))
            ObjConsulta.Parameters.AddWithValue("@Mes", If(Mes, ""))
            ObjConsulta.Parameters.AddWithValue("@Ano", If(Ano, ""))
            reader = ObjConsulta.ExecuteReader()

            ' Both strings grow in the same loop, so the nth segment of Ticket pairs with the nth
            ' segment of StatusTicket.
            While reader.Read
                Ticket = Ticket & reader.Item("Ticket").ToString.Trim & "|"
                StatusTicket = StatusTicket & reader.Item("Status").ToString.Trim & "|"
            End While
            reader.Close()

        Catch ex As OleDb.OleDbException
            ' If a failure happens mid-read, Ticket may already hold some rows and is still
            ' returned.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' The connection is closed on both the success and the error paths.
            If ObjConta.State = ConnectionState.Open Then
                ObjConta.Close()
            End If
        End Try

        Return Ticket

    End Function

    Public Sub RefreshDashBoardMonitor(ByRef DataSet As DataSet, ByVal ConnectionStringDB2 As String, ByVal PerfilUsuario As String, ByRef cmbCentralizador As System.Windows.Forms.ToolStripComboBox, ByRef cmbCaixaEntrada As System.Windows.Forms.ToolStripComboBox)

        Dim ObjConta As New OleDb.OleDbConnection
        Dim ObjConsulta As New OleDb.OleDbCommand
        Dim sSQL As String = ""

        ObjConsulta.Connection = ObjConta
        Try
            ObjConta.ConnectionString = ConnectionStringDB2

            If ObjConta.State = ConnectionState.Closed Then
                ObjConta.Open()
            End If

            ' Function code 'M' selects the result set used by the dashboard grid.
            sSQL = "exec PrTORROREXTurboSpedTicket"
            sSQL &= " @Funcao = 'M'"

            ObjConsulta.CommandText = sSQL

            Dim da As New System.Data.OleDb.OleDbDataAdapter
            da.SelectCommand = ObjConsulta

            ' Fill adds rows to the "Tabela" table of the caller's DataSet. Refreshing without
            ' clearing it first accumulates rows.
            da.Fill(DataSet, "Tabela")
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Exit Sub still runs the Finally block, so the connection is closed.
            Exit Sub
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If ObjConta.State = ConnectionState.Open Then
                ObjConta.Close()
            End If
        End Try

    End Sub

    Public Sub RefreshDashBoardMonitorGrafico(ByRef DataTableDados As DataTable, ByVal ConnectionStringDB2 As String, ByVal PerfilUsuario As String, ByRef cmbCentralizador As System.Windows.Forms.ToolStripComboBox, ByRef cmbCaixaEntrada As System.Windows.Forms.ToolStripComboBox)

        Dim ObjConta As New OleDb.OleDbConnection
        Dim ObjConsulta As New OleDb.OleDbCommand
        Dim sSQL As String = ""

        ObjConsulta.Connection = ObjConta
        Try
            ObjConta.ConnectionString = ConnectionStringDB2

            If ObjConta.State = ConnectionState.Closed Then
                ObjConta.Open()
            End If

            sSQL = "exec PrTORROREXTurboSpedTicket"
            ' Function code 'G' selects the result set for the chart, loaded straight into the
            ' caller's DataTable.
            sSQL &= " @Funcao = 'G'"

            ObjConsulta.CommandText = sSQL

            Dim da As New System.Data.OleDb.OleDbDataAdapter
            da.SelectCommand = ObjConsulta

            ' As with the grid load, rows are added to whatever DataTableDados already holds.
            da.Fill(DataTableDados)
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If ObjConta.State = ConnectionState.Open Then
                ObjConta.Close()
            End If
        End Try

    End Sub

End Class
