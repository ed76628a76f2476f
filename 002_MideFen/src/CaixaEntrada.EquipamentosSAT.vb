' Maintains the SAT equipment list of a CaixaEntrada record in table
' TORROREXCaixaEntradaEquipamentoSAT, loading it into a DataGridView and writing the grid back.
' Saving replaces all rows for the current Identificacao through DB and cmd. When the given
' interventor matches an active 'I' centralizador row, saving also adds missing serial numbers
' through DB2 and cmd2, and both transactions commit only after all writes succeed. Every query
' uses positional OleDb "?" parameters filled by DefineParametros, and the class fields for SQL
' text, commands, reader and connections are shared. The data methods open the connections they
' need and close them before returning.
Imports System.Windows.Forms


Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Clears any earlier parameters, then adds one parameter per value. OleDb ignores the "?"
    ''' names and binds by position, so callers must pass values in the same order as the
    ''' placeholders. A Nothing value is sent as an empty string, never as NULL.
    ''' </summary>
    Private Sub DefineParametros(ByVal comando As OleDb.OleDbCommand, ByVal ParamArray valores() As String)
        comando.Parameters.Clear()
        For Each valor As String In valores
            comando.Parameters.AddWithValue("?", If(valor, String.Empty))
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when both transactions commit. A validation failure or any exception shows
    ''' a message box and returns False, the function's default value.
    ''' </summary>
    Public Function AtualizaEquipamentosSAT(ByRef DataGridView1 As DataGridView, ByVal IDInterventor As String) As Boolean
        Dim Retorno As Boolean = False
        Dim I As Integer, J As Integer, Existe As Boolean, ExCent As Boolean
        objTran = Nothing
        objTran2 = Nothing

        Try
            ' Verifica se o nro de Série do SAT não está nulo
            ' Não deixar que apareça uma mensagem de erro do Banco de Dados
            For I = 0 To DataGridView1.Rows.Count - 1
                ' The new-row placeholder at the bottom of the grid is skipped because it holds no
                ' data.
                If Not (DataGridView1.Rows(I).IsNewRow) Then
                    If IsDBNull(DataGridView1.Rows(I).Cells("NSerieSAT").Value) Or (DataGridView1.Rows(I).Cells("NSerieSAT").Value Is Nothing) Then
                        MsgBox("Nro SerieSAT Inválido na Linha " & Str(I + 1), MsgBoxStyle.Information, "MENSAGEM")
                        ' Exiting here happens before any connection or transaction is opened, so
                        ' there is nothing to roll back.
                        Exit Function
                    End If
                End If
            Next I

            If DB.State = ConnectionState.Closed Then DB.Open()
            If DB2.State = ConnectionState.Closed Then DB2.Open()

            ExCent = False
            ' The centralizador lookup runs only for a non-blank interventor, before the
            ' transactions start. ExCent becomes True only if a row with that Identificacao has
            ' TipoRegistro 'I' (NULL counts as 'C') and status 'A'.
            If IDInterventor.Trim.Length <> 0 Then
                SQL = "select c.Identificacao from  TORROREXCentralizador c (nolock)"
                SQL = SQL & " where c.Identificacao = ?"
                SQL = SQL & " AND isnull(c.TipoRegistro,'C') = 'I'"
                SQL = SQL & " AND status = 'A'"
                cmd2.CommandText = SQL
                DefineParametros(cmd2, IDInterventor)
                RS = cmd2.ExecuteReader
                If RS.Read Then
                    ExCent = True
                End If
                RS.Close()
                cmd2.Parameters.Clear()
            End If
            ' Both transactions start only after validation and the lookup, and each command is
            ' tied to its transaction, so the Catch blocks can undo every write below together.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            objTran2 = DB2.BeginTransaction()
            cmd2.Transaction = objTran2

            ' All existing equipment rows for this Identificacao are deleted and the qualifying
            ' grid rows are inserted again, so the table ends up mirroring the grid. Rows removed
            ' from the grid, or rows failing the checks below, disappear from the table.
            SQL = "delete TORROREXCaixaEntradaEquipamentoSAT"
            SQL = SQL & " where CaixaEntrada = ?"
            cmd.CommandText = SQL
            DefineParametros(cmd, Identificacao)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            For I = 0 To DataGridView1.Rows.Count - 1
                ' A row is saved only when cell 0 is not DBNull, cell 1 or cell 2 holds a value,
                ' and cell 3 is not Nothing.
                If Not (IsDBNull(DataGridView1.Rows(I).Cells(0).Value)) And ((Not (DataGridView1.Rows(I).Cells(1).Value Is Nothing)) Or (Not (IsDBNull(DataGridView1.Rows(I).Cells(2).Value)))) Then
                    If ((Not (DataGridView1.Rows(I).Cells(1).Value Is Nothing)) Or (Not (IsDBNull(DataGridView1.Rows(I).Cells(2).Value)))) And (Not (DataGridView1.Rows(I).Cells(3).Value Is Nothing)) Then
                        SQL = "insert into TORROREXCaixaEntradaEquipamentoSAT ("
                        SQL = SQL & "CaixaEntrada,"
                        SQL = SQL & "NSerieSAT,"
                        SQL = SQL & "CodigoLocal,"
                        SQL = SQL & "DigitoSAT,"
                        SQL = SQL & "ativo "
                        SQL = SQL & ") values ("
                        SQL = SQL & "?,?,?,?,?"
                        SQL = SQL & ")"
                        cmd.CommandText = SQL
                        ' A checked Ativo box is stored as 'N' and an unchecked one as 'S'.
                        ' PopulaGridEquipamentosSAT reverses this by mapping 'S' to 'false', so a
                        ' row loaded with Ativo 'S' shows unchecked and saves back as 'S'.
                        DefineParametros(cmd, Identificacao, _
                            DataGridView1.Rows(I).Cells("NSerieSAT").Value.ToString.Trim, _
                            DataGridView1.Rows(I).Cells("CodigoLocal").Value.ToString.Trim, _
                            DataGridView1.Rows(I).Cells("DigitoSAT").Value.ToString.Trim, _
                            CStr(IIf(DataGridView1.Rows(I).Cells("ativo").FormattedValue = True, "N", "S")))
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                    End If
                End If
            Next I

            'Somente para centralizador
            If ExCent = True Then
                ' For a centralizador, the same rows are also written through cmd2 under objTran2.
                ' Unlike the first pass, nothing is deleted there, so a serial already present for
                ' this CaixaEntrada keeps its stored values.
                For J = 0 To DataGridView1.Rows.Count - 1
                    If Not (IsDBNull(DataGridView1.Rows(J).Cells(0).Value)) And ((Not (DataGridView1.Rows(J).Cells(1).Value Is Nothing)) Or (Not (IsDBNull(DataGridView1.Rows(J).Cells(2).Value)))) Then
                        If ((Not (DataGridView1.Rows(J).Cells(1).Value Is Nothing)) Or (Not (IsDBNull(DataGridView1.Rows(J).Cells(2).Value)))) And (Not (DataGridView1.Rows(J).Cells(3).Value Is Nothing)) Then
                            Existe = False
                            SQL = "select  CaixaEntrada, NSerieSAT from TORROREXCaixaEntradaEquipamentoSAT  (nolock)"
                            SQL = SQL & " where CaixaEntrada = ?"
                            SQL = SQL & " and NSerieSAT = ?"
                            cmd2.CommandText = SQL
                            ' The lookup runs inside objTran2, so it also sees serials inserted
                            ' earlier in this loop. A serial repeated in the grid is therefore not
                            ' inserted a second time by this pass.
                            DefineParametros(cmd2, Identificacao, DataGridView1.Rows(J).Cells("NSerieSAT").Value.ToString.Trim)
                            RS = cmd2.ExecuteReader
                            If RS.Read Then
                                Existe = True
                            End If
                            RS.Close()

                            If Not Existe Then  'Se já não existir o nro de série
                                SQL = "insert into TORROREXCaixaEntradaEquipamentoSAT ("
                                SQL = SQL & "CaixaEntrada,"
                                SQL = SQL & "NSerieSAT,"
                                SQL = SQL & "CodigoLocal,"
                                SQL = SQL & "DigitoSAT,"
                                SQL = SQL & "ativo "
                                SQL = SQL & ") values ("
                                SQL = SQL & "?,?,?,?,?"
                                SQL = SQL & ")"
                                DefineParametros(cmd2, Identificacao, _
                                    DataGridView1.Rows(J).Cells("NSerieSAT").Value.ToString.Trim, _
                                    DataGridView1.Rows(J).Cells("CodigoLocal").Value.ToString.Trim, _
                                    DataGridView1.Rows(J).Cells("DigitoSAT").Value.ToString.Trim, _
                                    CStr(IIf(DataGridView1.Rows(J).Cells("ativo").FormattedValue = True, "N", "S")))
                            End If
                            cmd2.CommandText = SQL
                            cmd2.ExecuteNonQuery()
                            cmd2.Parameters.Clear()
                        End If
                    End If
                Next J
            End If

            ' Each transaction is set to Nothing right after its commit, so the Catch blocks only
            ' roll back one that is still pending.
            objTran.Commit()
            objTran = Nothing
            objTran2.Commit()
            objTran2 = Nothing

            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()

        Catch ex As OleDb.OleDbException
            Dim msg As String
            msg = ex.Message
            ' Cleanup closes any open reader, rolls back whichever transactions are still pending,
            ' closes both connections and then reports the database message. The function then
            ' returns False.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If (Not (objTran Is Nothing)) Then
                objTran.Rollback()
            End If
            If (Not (objTran2 Is Nothing)) Then
                objTran2.Rollback()
            End If
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
            MsgBox("Aviso do Banco de Dados: " & msg, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If (Not (objTran Is Nothing)) Then
                objTran.Rollback()
            End If
            If (Not (objTran2 Is Nothing)) Then
                objTran2.Rollback()
            End If
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
            MsgBox(msg, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try

        Retorno = True

        Return Retorno

    End Function

    ''' <summary>
    ''' Loads the equipment of the current Identificacao into the shared DataSet table "Tabela" and
    ''' binds the grid to it. The SQL CASE turns the stored Ativo flag into 'true' or 'false' for
    ''' the checkbox column; any value other than 'S', including NULL, shows as checked.
    ''' </summary>
    Public Sub PopulaGridEquipamentosSAT(ByRef DataGridView1 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select NSerieSAT,"
            SQL = SQL & "DigitoSAT,"
            SQL = SQL & "CodigoLocal,"
            SQL = SQL & "Ativo = case when Ativo = 'S' then 'false' else 'true' end"
            SQL = SQL & " from TORROREXCaixaEntradaEquipamentoSAT (nolock)"
            SQL = SQL & " where CaixaEntrada = ?"
            cmd.CommandText = SQL
            DefineParametros(cmd, Identificacao)
            dtAdapter.SelectCommand = cmd
            ' Fill adds rows to "Tabela", creating that table on first use; it does not clear rows
            ' already in it.
            dtAdapter.Fill(DataSet, "Tabela")
            cmd.Parameters.Clear()
            ' The connection can close before binding because the DataSet holds the rows
            ' disconnected from the database. The Finally block repeats the close for the error
            ' paths.
            If DB.State = ConnectionState.Open Then DB.Close()
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether a row exists for the current Identificacao and NSerieSAT fields. On any
    ''' error it shows a message and returns False, so False does not always mean the serial is
    ''' absent.
    ''' </summary>
    Public Function ExisteEquipamentoSAT() As Boolean
        Dim Retorno As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from TORROREXCaixaEntradaEquipamentoSAT (nolock)"
            SQL = SQL & " where CaixaEntrada = ?"
            SQL = SQL & " and NSerieSAT = ?"
            cmd.CommandText = SQL
            DefineParametros(cmd, Identificacao, NSerieSAT)
            RS = cmd.ExecuteReader
            ' RS.Read is True exactly when the query returns at least one row, which is the
            ' answer.
            Retorno = RS.Read
            RS.Close()
            cmd.Parameters.Clear()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            ' The Finally block closes the reader and the connection even when an exception is
            ' thrown between ExecuteReader and RS.Close.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return Retorno
    End Function


End Class
