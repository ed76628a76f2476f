Imports System.Data.OleDb
Imports RalvaNia.localhost
Imports System.Data.SqlClient
Imports RFDCripto
Imports System.Math
Imports RalvaNia.rfdmonitor_homologWs
Imports Ionic.Utils.Zip

Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Replaces the stored equipment list for the record in the Identificacao field with the grid
    ''' rows, writing through DB inside a transaction. IDInterventor may name an active record of
    ''' type 'I' in RFDCentralizador, read through DB2. If it does, the same rows are merged into
    ''' the equipment table reached through DB2: missing serial numbers are added and only blank
    ''' columns of existing rows are filled. Returns True only after both transactions commit. A
    ''' validation failure or an exception shows a message and returns False.
    ''' </summary>
    Public Function AtualizaEquipamentos(ByRef DataGridView1 As DataGridView, ByVal IDInterventor As String) As Boolean
        Dim retorno As Boolean = False
        Try
            ' Both transaction fields are cleared first, so the catch blocks can tell which
            ' transactions this call actually started.
            objTran = Nothing
            objTran2 = Nothing
            ' Validation runs before any connection is opened, so a row without NroFabricacao ends
            ' the call with nothing written. The grid's trailing new-row placeholder is skipped,
            ' and the message numbers rows from 1.
            For I As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                If Not DataGridView1.Rows(I).IsNewRow Then
                    If IsDBNull(DataGridView1.Rows(I).Cells("NroFabricacao").Value) Or DataGridView1.Rows(I).Cells("NroFabricacao").Value Is Nothing Then
                        MsgBox("Nro Fabricação Inválido na Linha " & Str(I + 1), MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If
                End If
            Next

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            If DB2.State = ConnectionState.Closed Then
                DB2.Open()
            End If

            ' Interventor becomes True only for an active record ('A') whose TipoRegistro is 'I'.
            ' A NULL TipoRegistro counts as 'C' and does not qualify. An empty or blank
            ' IDInterventor skips the query.
            Dim Interventor As Boolean = False
            If IDInterventor.Trim.Length > 0 Then
                SQL = "select c.Identificacao from  RFDCentralizador c (nolock)"
                SQL &= " where c.Identificacao = " & Funcoes.aspas(IDInterventor)
                SQL &= " AND isnull(c.TipoRegistro,'C') = 'I'"
                SQL &= " AND status = 'A'"
                cmd2.CommandText = SQL
                RS = cmd2.ExecuteReader
                If RS.Read Then
                    Interventor = True
                End If
                ' The reader must be closed before cmd2 runs any other command on DB2.
                RS.Close()
            End If

            ' Both transactions begin only after the interventor lookup. Every later command on
            ' cmd or cmd2 runs inside them, so the catch blocks can roll back the writes on both
            ' connections.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            objTran2 = DB2.BeginTransaction
            cmd2.Transaction = objTran2

            ' The whole list is replaced: every equipment row for this record is deleted and the
            ' kept grid rows are inserted again. An empty grid therefore leaves the record with no
            ' equipment.
            SQL = "delete RFDCaixaEntradaEquipamentos"
            SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For I As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                ' Rows are filtered by cell positions 0 to 2 but read by column name, so
                ' reordering the grid's columns changes which rows are saved. The text cells below
                ' are read with ToString. A cell holding Nothing makes that call throw, which
                ' lands in the general catch and rolls back both transactions.
                If Not IsDBNull(DataGridView1.Rows(I).Cells(0).Value) And DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Then
                    If Not IsDBNull(DataGridView1.Rows(I).Cells(1).Value) And DataGridView1.Rows(I).Cells(2).Value IsNot Nothing Then
                        'inserir equipamento

                        SQL = "insert into RFDCaixaEntradaEquipamentos ("
                        SQL &= "Identificacao,"
                        SQL &= "NroFabricacao,"
                        SQL &= "CodigoLocal,"
                        SQL &= "ativo,"
                        SQL &= "MFD,"
                        SQL &= "CodigoNacionalECF,"
                        SQL &= "NroSerieMFD,"
                        SQL &= "LacreExterno1,"
                        SQL &= "LacreExterno2,"
                        SQL &= "LacreExterno3,"
                        SQL &= "LacreExterno4,"
                        SQL &= "TipoProtecaoSB,"
                        SQL &= "LacreMFD,"
                        SQL &= "NroProtecaoSB"
                        SQL &= ") values ("
                        SQL &= Funcoes.aspas(Identificacao) & ","

                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroFabricacao").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoLocal").Value.ToString.Trim) & ","
                        ' The ativo checkbox is stored inverted: checked saves "N" and unchecked
                        ' saves "S". MFD is stored directly, with checked saved as "S".
                        SQL &= Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("ativo").FormattedValue = True, "N", "S")) & ","
                        SQL &= Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("MFD").FormattedValue = True, "S", "N")) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoNacionalECF").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroSerieMFD").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno1").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno2").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno3").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno4").Value.ToString.Trim) & ","
                        ' A DBNull or Nothing TipoProtecaoSB cell is stored as SQL NULL. Otherwise
                        ' only the first character of the trimmed text is kept, so "ABC" stores
                        ' "A".
                        If IsDBNull(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value) Or DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value Is Nothing Then
                            SQL &= "NULL,"
                        Else
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value.ToString.Trim.Substring(0, 1)) & ","
                        End If
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreMFD").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroProtecaoSB").Value.ToString.Trim) & ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                    End If
                End If
            Next

            ' Without a qualifying interventor, the second loop is skipped and control goes
            ' straight to the commits. The DB2 transaction then commits with no writes.
            If Not Interventor Then
                GoTo Fim
            End If

            'if interventor

            For I As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                ' Uses the same row filter as the first loop, so both tables receive the same set
                ' of rows.
                If Not IsDBNull(DataGridView1.Rows(I).Cells(0).Value) And DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Then
                    If Not IsDBNull(DataGridView1.Rows(I).Cells(1).Value) And DataGridView1.Rows(I).Cells(2).Value IsNot Nothing Then
                        'inserir equipamento
                        Dim existe As Boolean = False
                        ' The existence check runs through cmd2 inside objTran2, so it sees rows
                        ' this call has already written on DB2. A NroFabricacao repeated in the
                        ' grid is inserted once and then treated as existing. Nothing is deleted
                        ' from this table here: rows are only added or have blanks filled.
                        SQL = "select  Identificacao, NroFabricacao from RFDCaixaEntradaEquipamentos e (nolock)"
                        SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)
                        SQL &= " and NroFabricacao = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("NroFabricacao").Value.ToString.Trim)
                        cmd2.CommandText = SQL
                        RS = cmd2.ExecuteReader
                        If RS.Read Then
                            existe = True
                        End If
                        RS.Close()

                        If Not existe Then
                            ' This insert leaves out CodigoLocal and ativo, so this call does not
                            ' set those columns on DB2.
                            SQL = "insert into RFDCaixaEntradaEquipamentos ("
                            SQL &= "Identificacao,"
                            SQL &= "NroFabricacao,"
                            SQL &= "MFD,"
                            SQL &= "CodigoNacionalECF,"
                            SQL &= "NroSerieMFD,"
                            SQL &= "LacreExterno1,"
                            SQL &= "LacreExterno2,"
                            SQL &= "LacreExterno3,"
                            SQL &= "LacreExterno4,"
                            SQL &= "TipoProtecaoSB,"
                            SQL &= "LacreMFD,"
                            SQL &= "NroProtecaoSB"
                            SQL &= ") values ("
                            SQL &= Funcoes.aspas(Identificacao) & ","

                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroFabricacao").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("MFD").FormattedValue = True, "S", "N")) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoNacionalECF").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroSerieMFD").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno1").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno2").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno3").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno4").Value.ToString.Trim) & ","
                            If IsDBNull(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value) Or DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value Is Nothing Then
                                SQL &= "NULL,"
                            Else
                                SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value.ToString.Trim.Substring(0, 1)) & ","
                            End If
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreMFD").Value.ToString.Trim) & ","
                            SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("NroProtecaoSB").Value.ToString.Trim) & ")"

                        Else
                            'update equipamento

                            SQL = "update RFDCaixaEntradaEquipamentos set "

                            ' Each column keeps its stored value unless that value is NULL or
                            ' empty, and only then takes the grid value. For example, a stored
                            ' LacreExterno1 of 'X' stays 'X' whatever the grid holds, while a NULL
                            ' one receives the grid's text.
                            SQL &= "MFD = case when isnull(MFD,'') <> '' then MFD else " & Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("MFD").FormattedValue = True, "S", "N")) & " end,"
                            SQL &= "CodigoNacionalECF = case when isnull(CodigoNacionalECF,'') <> '' then CodigoNacionalECF else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoNacionalECF").Value.ToString.Trim) & " end,"
                            SQL &= "NroSerieMFD = case when isnull(NroSerieMFD,'') <> '' then NroSerieMFD else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("NroSerieMFD").Value.ToString.Trim) & " end,"
                            SQL &= "LacreExterno1 = case when isnull(LacreExterno1,'') <> '' then LacreExterno1 else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno1").Value.ToString.Trim) & " end,"
                            SQL &= "LacreExterno2 = case when isnull(LacreExterno2,'') <> '' then LacreExterno2 else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno2").Value.ToString.Trim) & " end,"
                            SQL &= "LacreExterno3 = case when isnull(LacreExterno3,'') <> '' then LacreExterno3 else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno3").Value.ToString.Trim) & " end,"
                            SQL &= "LacreExterno4 = case when isnull(LacreExterno4,'') <> '' then LacreExterno4 else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreExterno4").Value.ToString.Trim) & " end,"
                            ' TipoProtecaoSB is left out of the update when the grid cell is
                            ' empty, so an existing value is not cleared.
                            If Not IsDBNull(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value) And DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value IsNot Nothing Then
                                SQL &= "TipoProtecaoSB = case when isnull(TipoProtecaoSB,'') <> '' then TipoProtecaoSB else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("TipoProtecaoSB").Value.ToString.Trim.Substring(0, 1)) & " end,"
                            End If
                            SQL &= "LacreMFD = case when isnull(LacreMFD,'') <> '' then LacreMFD else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("LacreMFD").Value.ToString.Trim) & " end,"
                            SQL &= "NroProtecaoSB = case when isnull(NroProtecaoSB,'') <> '' then NroProtecaoSB else " & Funcoes.aspas(DataGridView1.Rows(I).Cells("NroProtecaoSB").Value.ToString.Trim) & " end"

                            SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)
                            SQL &= " and NroFabricacao = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("NroFabricacao").Value.ToString.Trim)

                        End If

                        ' One execution serves both branches, since SQL holds either the insert or
                        ' the update built just above.
                        cmd2.CommandText = SQL
                        cmd2.ExecuteNonQuery()

                    End If
                End If
            Next
' Reached both by falling through and by the GoTo when there is no interventor. DB's transaction
' commits before DB2's. If the DB2 commit then throws, the catch finds objTran cleared and rolls
' back only objTran2.
Fim:
            objTran.Commit()
            ' Clearing objTran after its commit keeps the catch blocks from calling Rollback on a
            ' transaction that is already committed.
            objTran = Nothing

            objTran2.Commit()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If

        Catch ex As OleDbException
            ' The two catch blocks differ only in the message prefix. Each rolls back whichever
            ' transactions were begun, closes both connections and returns False through Exit
            ' Function.
            Dim tratamento As String = ex.Message
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            If Not objTran2 Is Nothing Then
                objTran2.Rollback()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
            MsgBox("Aviso do Banco de Dados: " & tratamento, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            Dim tratamento As String = ex.Message
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            If Not objTran2 Is Nothing Then
                objTran2.Rollback()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
            MsgBox(tratamento, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        ' True is reached only when the Try completes, which means after both commits.
        retorno = True
        Return retorno
    End Function

    ''' <summary>
    ''' Reports whether a row exists for the current values of the Identificacao and NroFabricacao
    ''' fields, which the caller must set first. An error shows a message and yields False, the same
    ''' result as "not found".
    ''' </summary>
    Public Function ExisteEquipamento() As Boolean
        Dim retorno As Boolean = False
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select * from RFDCaixaEntradaEquipamentos (nolock)"
            SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)
            SQL &= " and NroFabricacao = " & Funcoes.aspas(NroFabricacao)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            retorno = RS.Read
            RS.Close()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Finally closes any reader left open by an exception between ExecuteReader and Close,
            ' then closes the connection.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return retorno
    End Function

    Public Sub PopulaComboEquipamento(ByRef ComboBox As ToolStripComboBox)
        Try
            ' Items are cleared before the query runs, so after a failure the combo keeps the
            ' placeholder plus any numbers read before the error.
            ComboBox.Items.Clear()
            ComboBox.Items.Add("<todos números>")
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select distinct NroFabricacao from RFDCaixaEntradaEquipamentos c (nolock)"
            SQL &= " where Identificacao = " & Funcoes.aspas(Identificacao)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                ComboBox.Items.Add(RS.Item("NroFabricacao").ToString.Trim)
            Loop
            RS.Close()


            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
End Class
