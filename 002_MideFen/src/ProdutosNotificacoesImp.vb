Imports System.Data.OleDb
Public Class ProdutosNotificacoesImp
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim RS As OleDbDataReader
    Dim SQL As String
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsUsuarioLogin As String = ""

    Private Sub txtTexto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTexto.KeyPress
        ' Marking every keystroke as handled stops typed characters from reaching the box, so
        ' users can read and select the text but not edit it by typing.
        e.Handled = True
    End Sub

    Private Sub btnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If (DB.State = ConnectionState.Closed) Then DB.Open()
            ' All inserts share one transaction on the same command, so the read marks are stored
            ' as a whole or not at all.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran
            cmd.Connection = DB
            For Each linha As DataGridViewRow In DataGridView1.Rows
                ' The creation time is read for every row, including rows that are skipped, and
                ' becomes the DataHoraEnvio value of the insert.
                Dim DATAHoraLida As Date = linha.Cells("DataHoraCriacao").Value
                ' Rows already marked "S" are skipped, so only notifications not yet seen get a
                ' read record.
                If linha.Cells("VISTO").Value = "S" Then
                Else
                    SQL = "insert into TORROREXNotificacoesCaixaEntrada "
                    SQL &= "(DataHoraEnvio,"
                    SQL &= " CaixaEntrada,"
                    SQL &= " DataHoraLido,"
                    SQL &= " UsuarioLido"
                    SQL &= ") values ("
                    SQL &= Funcoes.SQLDate(DATAHoraLida.ToString, "S", "smalldatetime") & ","
                    ' OleDb binds "?" placeholders by position, so the inbox and user parameters
                    ' must be added in this order.
                    SQL &= "?,"
                    SQL &= "GETDATE(),"
                    SQL &= "?)"
                    'Monta STR de inserção
                    cmd.CommandText = SQL
                    ' The same command is reused for every row, so the previous row's parameters
                    ' must be removed before binding new ones.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
                    cmd.Parameters.AddWithValue("?", If(MySettingsUsuarioLogin, ""))
                    cmd.ExecuteNonQuery()
                End If
            Next
            ' The commit runs only after every row succeeds, and the form closes only on that
            ' path.
            objTran.Commit()
            Me.Close()
            Me.Dispose()
        Catch q As OleDbException
            Dim msg As String
            msg = q.Message
            ' Rollback is attempted only while the transaction still has a connection.
            If objTran Is Nothing OrElse objTran.Connection Is Nothing Then
            Else
                objTran.Rollback()
            End If
            Throw New Exception("Aviso do Banco de Dados: " & msg)
        Catch ex As Exception
            'Exceção não esperada
            Dim msg As String
            msg = ex.Message
            If objTran Is Nothing OrElse objTran.Connection Is Nothing Then
            Else
                objTran.Rollback()
            End If
            Throw New Exception("Mensagem do Processamento: " & msg)
        Finally
            ' The connection is closed whether the save succeeded or failed.
            If (DB.State = ConnectionState.Open) Then DB.Close()
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If (DataGridView1.SelectedRows.Count < 0) Then Exit Sub
        Dim str As String = ""
        ' The message shown is the selected row's title, a blank line, then its body.
        str = DataGridView1.SelectedRows.Item(0).Cells("Titulo").Value
        str &= vbCrLf & vbCrLf
        str = str + DataGridView1.SelectedRows.Item(0).Cells("Texto").Value
        txtTexto.Text = str
    End Sub

    Private Sub ProdutosNotificacoesImp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DataGridView1.ClearSelection()
        If (DataGridView1.Rows.Count > 0) Then
            DataGridView1.Rows.Item(0).Selected = True
            ' The click handler is reused to fill the text box, and passing Nothing works because
            ' it reads only the current selection.
            DataGridView1_CellClick(sender, Nothing)
        End If
    End Sub

    Private Sub btnCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopiar.Click
        txtTexto.SelectAll()
        ' The whole text is copied, not just the highlighted part.
        My.Computer.Clipboard.SetText(txtTexto.Text, TextDataFormat.Text)
        MsgBox("Copiado!", vbInformation, "ATENÇÃO")
    End Sub
End Class
