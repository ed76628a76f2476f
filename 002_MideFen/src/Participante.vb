Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Participante
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblUltimoRegistro As ToolStripStatusLabel, ByVal Origem As String, ByVal AtualizarCompleto As Boolean) As Boolean
        Dim RetornoFuncao As Boolean = False
        Dim Transacao As OleDbTransaction = Nothing
        Try
            ' The connection string is assigned on every call, so DB must be closed on entry,
            ' because an OleDbConnection does not accept a new connection string while it is open.
            ' The Finally block closes DB at the end, which lets the next call meet this rule
            ' again.
            DB.ConnectionString = ConnectionStringSPED

            ' Opens only a closed connection. Any other state (for example Open) is left alone,
            ' and the assignment above would already have thrown for an open one.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' One transaction covers every grid row, so the whole import is committed or rolled
            ' back as a unit. A failure on row 500 also undoes rows 0 to 499, including their
            ' Participante_Log entries.
            Transacao = DB.BeginTransaction()
            ' OleDb requires every command run on a connection with a pending transaction to carry
            ' that transaction. Without this, the first ExecuteReader below would throw instead of
            ' running inside the import.
            cmd.Transaction = Transacao

            ' The bar runs from 0 to the number of grid rows and is stepped once per processed
            ' row. With 250 rows it reaches 250 only when the last row has been written.
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True

            ' Rebuilt from scratch for each row, so one row's history text never carries over into
            ' the next.
            Dim LogCamposHistoricoAlteracoes As String = ""

            ' The login name is used twice per row: inside the history text, and as the value
            ' stored in Participante.UltimaOrigemInformacao.
            Dim Registro As String = MySettingsUsuarioLogin

            Dim i As Integer
            Dim Existe As Boolean
            ' Rows are processed in grid order with index i. Every row needs all the named columns
            ' read below (CnpjCpf, RazaoSocial, ..., InscricaoMunicipal,
            ' DeduzirICMSdePisConfinsParticipante), because Cells("name") throws when a column is
            ' absent, and that ends the import with a rollback.
            For i = 0 To DataGridView1.Rows.Count - 1
                'EXISTE NO BANCO ?
                SQL = "select 1 from Participante (nolock)"
                ' The lookup key is the raw cell value. The inserts and updates further down use
                ' the trimmed value instead.
                SQL = SQL & " where CnpjCpf = " & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value)
                cmd.CommandText = SQL
                ' The reader is used only to learn whether at least one row matches. It is closed
                ' at once because the same connection runs further commands for this row, and an
                ' OleDb connection cannot run another command while a reader is still open on it.
                RS = cmd.ExecuteReader
                ' Read returns True when a matching row exists and False when none does. This one
                ' flag picks both the history branch (inserted vs altered) and the write branch
                ' (insert vs update) below.
                Existe = RS.Read
                RS.Close()

                ' New participant: the history lists every imported field, not just the changed
                ' ones, since there is nothing to compare against.
                If Existe = False Then
                    ' The history text is a flat "Name = value | " sequence. It opens with a fixed
                    ' origin marker and closes, at the end of this branch, with a second
                    ' UltimaOrigemInformacao entry holding the login.
                    LogCamposHistoricoAlteracoes = "UltimaOrigemInformacao = PLANILHA_PARTICIPANTE | "

                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "<Campos Inseridos>>> = | "
                    ' Each cell is turned to text with Value.ToString and trimmed. A DBNull cell
                    ' becomes an empty string, but a cell whose Value is Nothing throws here,
                    ' which sends control to the Catch blocks and rolls back everything imported
                    ' so far.
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RazaoSocial        = " & DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Endereco           = " & DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Nro                = " & DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Complemento        = " & DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Bairro             = " & DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoCidade       = " & DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Cidade             = " & DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim & " | "
                    ' Val reads the leading numeric part of the text, so "1058" logs 1058, "1058A"
                    ' logs 1058, and "" or "ABC" logs 0. The same conversion is used for the
                    ' CodigoPais value written to the table.
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoPais         = " & Val(DataGridView1.Rows(i).Cells("CodigoPais").Value.ToString.Trim) & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Pais               = " & DataGridView1.Rows(i).Cells("Pais").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CEP                = " & DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "UF                 = " & DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Telefone           = " & DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "email              = " & DataGridView1.Rows(i).Cells("email").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "IE                 = " & DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Suframa            = " & DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim & " | "
                    ' The history label is Ativ39ICMS, but the value comes from the grid column
                    ' named Atividade. The insert and update below use the same mapping.
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Ativ39ICMS         = " & DataGridView1.Rows(i).Cells("Atividade").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RegimePISCOFINS         = " & DataGridView1.Rows(i).Cells("RegimePISCOFINS").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ConsiderarDesconto = " & DataGridView1.Rows(i).Cells("ConsiderarDesconto").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ConsiderarFreteSegDespesas = " & DataGridView1.Rows(i).Cells("ConsiderarFreteSegDespesas").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RegimeTributario   = " & DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim & " | "
                    ' An empty ALIQ_SN is logged as 0.00, matching the literal '0.00' the insert
                    ' writes in that case. A non-empty one is logged as SQLDecimal's result, which
                    ' is the same value that is bound as the insert parameter.
                    If DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim <> "" Then
                        LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ALIQ_SN            = " & SQLDecimal(DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim) & " | "
                    Else
                        LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ALIQ_SN            = " & "0.00 | "
                    End If
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ContaContabil      = " & DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoServico      = " & DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoServicoSP      = " & DataGridView1.Rows(i).Cells("CodigoServicoSP").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "tpServicoREINF      = " & DataGridView1.Rows(i).Cells("tpServicoREINF").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef      = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef44989      = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef44989").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef38398      = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef38398").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagIgnorarConvenio34      = " & DataGridView1.Rows(i).Cells("FlagIgnorarConvenio34").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagNaoPossuiReduc      = " & DataGridView1.Rows(i).Cells("FlagNaoPossuiReduc").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagNaoPossuiReducST      = " & DataGridView1.Rows(i).Cells("FlagNaoPossuiReducST").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagCaixaEntradaNaoPossuiReduc      = " & DataGridView1.Rows(i).Cells("FlagCaixaEntradaNaoPossuiReduc").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagListaBranca      = " & DataGridView1.Rows(i).Cells("FlagListaBranca").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "SIMEI           = " & DataGridView1.Rows(i).Cells("SIMEI").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "OptanteSimplesSublimiteReceitaBruta = " & DataGridView1.Rows(i).Cells("OptanteSimplesSublimiteReceitaBruta").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "TermoDeAcordo           = " & DataGridView1.Rows(i).Cells("TermoDeAcordo").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ProdutorRuralRecolhimentoFunrural           = " & DataGridView1.Rows(i).Cells("ProdutorRuralRecolhimentoFunrural").Value.ToString.Trim & " | "
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "DeduzirICMSdePisConfinsParticipante           = " & DataGridView1.Rows(i).Cells("DeduzirICMSdePisConfinsParticipante").Value.ToString.Trim & " | "

                    ' Closes the history with the login, so each insert entry carries both the
                    ' fixed sheet origin and the user who ran the import.
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "UltimaOrigemInformacao = " & Registro & " | "

                    ' The history row is written before the participant row itself. Both
                    ' statements run inside the same transaction, so neither survives alone if the
                    ' later insert fails.
                    SQL = "INSERT INTO Participante_Log ("
                    SQL = SQL & "CNPJCPF,"
                    SQL = SQL & "Usuario,"
                    SQL = SQL & "DataHora,"
                    SQL = SQL & "CamposSalvos,"
                    SQL = SQL & "Acao,"
                    SQL = SQL & "Origem"
                    SQL = SQL & ") VALUES ("
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value.ToString.Trim) & ","
                    ' Usuario comes from the same login setting as Registro. DataHora comes from
                    ' the database server clock through GETDATE(), not from the client.
                    SQL = SQL & aspas(MySettingsUsuarioLogin) & ","
                    SQL = SQL & "GETDATE(),"
                    SQL = SQL & aspas(LogCamposHistoricoAlteracoes) & ","
                    ' Action code "I" marks this entry as an insertion. The update branch writes
                    ' "A" with the same layout.
                    SQL = SQL & aspas("I") & ","
                    SQL = SQL & aspas("PLANILHA_PARTICIPANTE") & ")"

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                Else
                    'EXISTE, PEGA A LINHA DO BANCO
                    Dim DtAdapter As New OleDbDataAdapter
                    Dim DtSet As New DataSet

                    cmd.CommandText = "select * from Participante where CnpjCpf = " & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value)
                    ' The adapter reuses cmd, so the select runs inside the import transaction.
                    ' Because DB is already open, Fill leaves it open for the statements that
                    ' follow.
                    DtAdapter.SelectCommand = cmd
                    DtAdapter.Fill(DtSet, "Participante")

                    LogCamposHistoricoAlteracoes = "UltimaOrigemInformacao = PLANILHA_PARTICIPANTE | "

                    ' Unlike the insert history, this header is followed only by fields whose
                    ' trimmed stored text differs from the trimmed grid text. When nothing
                    ' differs, the entry still gets written, holding just these two header items.
                    LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "<Campos Alterados>>> = | "

                    Dim x As Integer
                    ' Loops over every stored row with this CnpjCpf. If the table held two such
                    ' rows, each changed field would be appended once per row.
                    For x = 0 To DtSet.Tables("Participante").Rows.Count - 1
                        ' Fields are compared as trimmed text. A NULL column reads as ""
                        ' (DBNull.ToString), so it counts as equal to a blank cell, and "ABC "
                        ' counts as equal to "ABC".
                        If DtSet.Tables("Participante").Rows(x).Item("RazaoSocial").ToString.Trim <> DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim Then
                            ' Only the logged copy of RazaoSocial is cut to 100 characters. Mid is
                            ' 1-based, so a 130-character name logs characters 1 to 100, while the
                            ' full name still goes into the update below.
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RazaoSocial = " & IIf(DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim.Length > 100, Mid(DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim, 1, 100), DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim) & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Endereco").ToString.Trim <> DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Endereco = " & DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Nro").ToString.Trim <> DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Nro = " & DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Complemento").ToString.Trim <> DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Complemento = " & DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Bairro").ToString.Trim <> DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Bairro = " & DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("CodigoCidade").ToString.Trim <> DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoCidade = " & DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Cidade").ToString.Trim <> DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Cidade = " & DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim & " | "
                        End If

                        ' CodigoPais is compared as text here, although the update stores Val of
                        ' the cell. For example, stored "1058" against a grid value of "01058" is
                        ' logged as a change, even though the update writes 1058 again.
                        If DtSet.Tables("Participante").Rows(x).Item("CodigoPais").ToString.Trim <> DataGridView1.Rows(i).Cells("CodigoPais").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoPais = " & DataGridView1.Rows(i).Cells("CodigoPais").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Pais").ToString.Trim <> DataGridView1.Rows(i).Cells("Pais").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Pais = " & DataGridView1.Rows(i).Cells("Pais").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("CEP").ToString.Trim <> DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CEP = " & DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("UF").ToString.Trim <> DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "UF = " & DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Telefone").ToString.Trim <> DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Telefone = " & DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("email").ToString.Trim <> DataGridView1.Rows(i).Cells("email").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "email = " & DataGridView1.Rows(i).Cells("email").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("IE").ToString.Trim <> DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "IE = " & DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim & " | "
                        End If

                        ' InscricaoMunicipal is compared and logged here, so the grid must have
                        ' this column. It does not appear in the insert or update statements
                        ' below.
                        If DtSet.Tables("Participante").Rows(x).Item("InscricaoMunicipal").ToString.Trim <> DataGridView1.Rows(i).Cells("InscricaoMunicipal").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "InscricaoMunicipal = " & DataGridView1.Rows(i).Cells("InscricaoMunicipal").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("Suframa").ToString.Trim <> DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "Suframa = " & DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("RegimePISCOFINS").ToString.Trim <> DataGridView1.Rows(i).Cells("RegimePISCOFINS").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RegimePISCOFINS = " & DataGridView1.Rows(i).Cells("RegimePISCOFINS").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("ConsiderarDesconto").ToString.Trim <> DataGridView1.Rows(i).Cells("ConsiderarDesconto").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ConsiderarDesconto = " & DataGridView1.Rows(i).Cells("ConsiderarDesconto").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("ConsiderarFreteSegDespesas").ToString.Trim <> DataGridView1.Rows(i).Cells("ConsiderarFreteSegDespesas").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ConsiderarFreteSegDespesas = " & DataGridView1.Rows(i).Cells("ConsiderarFreteSegDespesas").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("RegimeTributario").ToString.Trim <> DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "RegimeTributario = " & DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim & " | "
                        End If

                        ' ALIQ_SN is compared numerically after turning commas into dots, because
                        ' Val reads only a dot as the decimal separator. Stored "5,5" against grid
                        ' "5.50" gives 5.5 = 5.5, so nothing is logged. Without the Replace,
                        ' Val("5,5") would give 5 and the rate would look changed. An empty cell
                        ' reads as 0.
                        If Val(DtSet.Tables("Participante").Rows(x).Item("ALIQ_SN").ToString.Trim.Replace(",", ".")) <> Val(DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim.Replace(",", ".")) Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ALIQ_SN = " & DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("ContaContabil").ToString.Trim <> DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "ContaContabil = " & DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("CodigoServico").ToString.Trim <> DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoServico = " & DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("CodigoServicoSP").ToString.Trim <> DataGridView1.Rows(i).Cells("CodigoServicoSP").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "CodigoServicoSP = " & DataGridView1.Rows(i).Cells("CodigoServicoSP").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("tpServicoREINF").ToString.Trim <> DataGridView1.Rows(i).Cells("tpServicoREINF").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "tpServicoREINF = " & DataGridView1.Rows(i).Cells("tpServicoREINF").Value.ToString.Trim & " | "
                        End If

                        ' The flag fields are compared as trimmed text, just like the address
                        ' fields. Ativ39ICMS, FlagListaBranca, SIMEI,
                        ' OptanteSimplesSublimiteReceitaBruta, TermoDeAcordo and
                        ' ProdutorRuralRecolhimentoFunrural are not checked in this loop, so
                        ' changes to them leave no trace in an update history, even though the
                        ' update writes them.
                        If DtSet.Tables("Participante").Rows(x).Item("FlagPossuiBenef").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagPossuiBenef").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef").Value.ToString.Trim & " | "
                        End If
                        If DtSet.Tables("Participante").Rows(x).Item("FlagPossuiBenef44989").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagPossuiBenef44989").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef44989 = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef44989").Value.ToString.Trim & " | "
                        End If
                        If DtSet.Tables("Participante").Rows(x).Item("FlagPossuiBenef38398").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagPossuiBenef38398").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagPossuiBenef38398 = " & DataGridView1.Rows(i).Cells("FlagPossuiBenef38398").Value.ToString.Trim & " | "
                        End If
                        If DtSet.Tables("Participante").Rows(x).Item("FlagIgnorarConvenio34").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagIgnorarConvenio34").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagIgnorarConvenio34 = " & DataGridView1.Rows(i).Cells("FlagIgnorarConvenio34").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("FlagNaoPossuiReduc").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagNaoPossuiReduc").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagNaoPossuiReduc = " & DataGridView1.Rows(i).Cells("FlagNaoPossuiReduc").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("FlagNaoPossuiReducST").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagNaoPossuiReducST").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagNaoPossuiReducST = " & DataGridView1.Rows(i).Cells("FlagNaoPossuiReducST").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("FlagCaixaEntradaNaoPossuiReduc").ToString.Trim <> DataGridView1.Rows(i).Cells("FlagCaixaEntradaNaoPossuiReduc").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "FlagCaixaEntradaNaoPossuiReduc = " & DataGridView1.Rows(i).Cells("FlagCaixaEntradaNaoPossuiReduc").Value.ToString.Trim & " | "
                        End If

                        If DtSet.Tables("Participante").Rows(x).Item("DeduzirICMSdePisConfinsParticipante").ToString.Trim <> DataGridView1.Rows(i).Cells("DeduzirICMSdePisConfinsParticipante").Value.ToString.Trim Then
                            LogCamposHistoricoAlteracoes = LogCamposHistoricoAlteracoes + "DeduzirICMSdePisConfinsParticipante = " & DataGridView1.Rows(i).Cells("DeduzirICMSdePisConfinsParticipante").Value.ToString.Trim & " | "
                        End If

                    Next


                    ' Same Participante_Log layout as the insert branch. It is written once per
                    ' existing participant, whatever number of fields changed.
                    SQL = "INSERT INTO Participante_Log ("
                    SQL = SQL & "CNPJCPF,"
                    SQL = SQL & "Usuario,"
                    SQL = SQL & "DataHora,"
                    SQL = SQL & "CamposSalvos,"
                    SQL = SQL & "Acao,"
                    SQL = SQL & "Origem"
                    SQL = SQL & ") VALUES ("
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(MySettingsUsuarioLogin) & ","
                    SQL = SQL & "GETDATE(),"
                    SQL = SQL & aspas(LogCamposHistoricoAlteracoes) & ","
                    ' Action code "A" marks this entry as an alteration of an existing
                    ' participant.
                    SQL = SQL & aspas("A") & ","
                    SQL = SQL & aspas("PLANILHA_PARTICIPANTE") & ")"

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If

                'INSERE NO BANCO SE NAO EXISTIR
                cmd.Parameters.Clear()
                ' Parameters were cleared just above because ALIQ_SN, when present, is sent as a
                ' positional "?" parameter. OleDb binds parameters by position and ignores their
                ' names, so a leftover parameter from an earlier statement would be bound to the
                ' wrong placeholder or make the count wrong.
                If Existe = False Then
                    ' The column list and the VALUES list must stay in the same order and have the
                    ' same length. Adding a column means adding its value at the same position
                    ' below.
                    SQL = "insert into Participante ("
                    SQL = SQL & "CnpjCpf,"
                    SQL = SQL & "RazaoSocial,"
                    SQL = SQL & "Endereco,"
                    SQL = SQL & "Nro,"
                    SQL = SQL & "Complemento,"
                    SQL = SQL & "Bairro,"
                    SQL = SQL & "CodigoCidade,"
                    SQL = SQL & "Cidade,"
                    SQL = SQL & "CodigoPais,"
                    SQL = SQL & "Pais,"
                    SQL = SQL & "CEP,"
                    SQL = SQL & "UF,"
                    SQL = SQL & "Telefone,"
                    SQL = SQL & "email,"
                    SQL = SQL & "IE,"
                    SQL = SQL & "Suframa,"
                    SQL = SQL & "DataInclusao,"
                    SQL = SQL & "Ativ39ICMS,"
                    SQL = SQL & "RegimePISCOFINS,"
                    SQL = SQL & "ConsiderarDesconto,"
                    SQL = SQL & "ConsiderarFreteSegDespesas,"
                    SQL = SQL & "RegimeTributario,"
                    SQL = SQL & "ALIQ_SN,"
                    SQL = SQL & "ContaContabil,"
                    SQL = SQL & "CodigoServico,"
                    SQL = SQL & "CodigoServicoSP,"
                    SQL = SQL & "tpServicoREINF,"
                    SQL = SQL & "FlagPossuiBenef,"
                    SQL = SQL & "FlagPossuiBenef44989,"
                    SQL = SQL & "FlagPossuiBenef38398,"
                    SQL = SQL & "FlagIgnorarConvenio34,"
                    SQL = SQL & "FlagNaoPossuiReduc,"
                    SQL = SQL & "FlagNaoPossuiReducST,"
                    SQL = SQL & "FlagCaixaEntradaNaoPossuiReduc,"
                    SQL = SQL & "FlagListaBranca,"
                    SQL = SQL & "SIMEI,"
                    SQL = SQL & "OptanteSimplesSublimiteReceitaBruta,"
                    SQL = SQL & "TermoDeAcordo,"
                    SQL = SQL & "ProdutorRuralRecolhimentoFunrural,"
                    SQL = SQL & "DeduzirICMSdePisConfinsParticipante,"

                    SQL = SQL & "UltimaOrigemInformacao"
                    SQL = SQL & ") VALUES ("
                    ' The key is stored trimmed, while the existence check above used the
                    ' untrimmed cell value.
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim) & ","
                    ' CodigoPais is the only value written without aspas. It goes in as the number
                    ' Val produces, so a blank or non-numeric cell stores 0.
                    SQL = SQL & Val(DataGridView1.Rows(i).Cells("CodigoPais").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Pais").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("email").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim) & ","
                    ' DataInclusao comes from the server clock and is set only on insertion. The
                    ' update branch never touches it, so it keeps the date the participant was
                    ' first created.
                    SQL = SQL & "getdate()" & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("Atividade").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("RegimePISCOFINS").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("ConsiderarDesconto").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("ConsiderarFreteSegDespesas").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim) & ","
                    ' When ALIQ_SN is filled, its text goes through SQLDecimal and is bound as the
                    ' single "?" parameter of this statement. When it is empty, the literal '0.00'
                    ' is embedded instead and no parameter is added.
                    If DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim <> "" Then
                        SQL = SQL & "?" & ","
                        cmd.Parameters.AddWithValue("@ALIQ_SN", SQLDecimal(DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim))
                    Else
                        SQL = SQL & "'0.00'" & ","
                    End If
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("CodigoServicoSP").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("tpServicoREINF").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef44989").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef38398").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagIgnorarConvenio34").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagNaoPossuiReduc").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagNaoPossuiReducST").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagCaixaEntradaNaoPossuiReduc").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("FlagListaBranca").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("SIMEI").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("OptanteSimplesSublimiteReceitaBruta").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("TermoDeAcordo").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("ProdutorRuralRecolhimentoFunrural").Value.ToString.Trim) & ","
                    SQL = SQL & aspas(DataGridView1.Rows(i).Cells("DeduzirICMSdePisConfinsParticipante").Value.ToString.Trim) & ","

                    ' UltimaOrigemInformacao receives the login held in Registro. This is the last
                    ' value, and it closes the VALUES list.
                    SQL = SQL & aspas(Registro) & ")"
                Else
                    ' Existing participant: every listed column is overwritten from the grid,
                    ' blanks included. A cell left empty in the sheet clears a value stored
                    ' before.
                    SQL = "update Participante set "
                    SQL = SQL & "RazaoSocial        = " & aspas(DataGridView1.Rows(i).Cells("RazaoSocial").Value.ToString.Trim) & ","
                    SQL = SQL & "Endereco           = " & aspas(DataGridView1.Rows(i).Cells("Endereco").Value.ToString.Trim) & ","
                    SQL = SQL & "Nro                = " & aspas(DataGridView1.Rows(i).Cells("Nro").Value.ToString.Trim) & ","
                    SQL = SQL & "Complemento        = " & aspas(DataGridView1.Rows(i).Cells("Complemento").Value.ToString.Trim) & ","
                    SQL = SQL & "Bairro             = " & aspas(DataGridView1.Rows(i).Cells("Bairro").Value.ToString.Trim) & ","
                    SQL = SQL & "CodigoCidade       = " & aspas(DataGridView1.Rows(i).Cells("CodigoCidade").Value.ToString.Trim) & ","
                    SQL = SQL & "Cidade             = " & aspas(DataGridView1.Rows(i).Cells("Cidade").Value.ToString.Trim) & ","
                    ' CodigoPais is written unquoted as Val of the cell, the same as on insert.
                    SQL = SQL & "CodigoPais         = " & Val(DataGridView1.Rows(i).Cells("CodigoPais").Value.ToString.Trim) & ","
                    SQL = SQL & "Pais               = " & aspas(DataGridView1.Rows(i).Cells("Pais").Value.ToString.Trim) & ","
                    SQL = SQL & "CEP                = " & aspas(DataGridView1.Rows(i).Cells("CEP").Value.ToString.Trim) & ","
                    SQL = SQL & "UF                 = " & aspas(DataGridView1.Rows(i).Cells("UF").Value.ToString.Trim) & ","
                    SQL = SQL & "Telefone           = " & aspas(DataGridView1.Rows(i).Cells("Telefone").Value.ToString.Trim) & ","
                    SQL = SQL & "email              = " & aspas(DataGridView1.Rows(i).Cells("email").Value.ToString.Trim) & ","
                    SQL = SQL & "IE                 = " & aspas(DataGridView1.Rows(i).Cells("IE").Value.ToString.Trim) & ","
                    SQL = SQL & "Suframa            = " & aspas(DataGridView1.Rows(i).Cells("Suframa").Value.ToString.Trim) & ","
                    ' Ativ39ICMS is again filled from the grid column Atividade.
                    SQL = SQL & "Ativ39ICMS         = " & aspas(DataGridView1.Rows(i).Cells("Atividade").Value.ToString.Trim) & ","
                    SQL = SQL & "RegimePISCOFINS         = " & aspas(DataGridView1.Rows(i).Cells("RegimePISCOFINS").Value.ToString.Trim) & ","
                    SQL = SQL & "ConsiderarDesconto = " & aspas(DataGridView1.Rows(i).Cells("ConsiderarDesconto").Value.ToString.Trim) & ","
                    SQL = SQL & "ConsiderarFreteSegDespesas = " & aspas(DataGridView1.Rows(i).Cells("ConsiderarFreteSegDespesas").Value.ToString.Trim) & ","
                    SQL = SQL & "RegimeTributario   = " & aspas(DataGridView1.Rows(i).Cells("RegimeTributario").Value.ToString.Trim) & ","
                    ' Same ALIQ_SN rule as on insert: a non-empty cell is bound as the only
                    ' positional parameter, and an empty one becomes '0.00'.
                    If DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim <> "" Then
                        SQL = SQL & "ALIQ_SN            = ?" & ","
                        cmd.Parameters.AddWithValue("@ALIQ_SN", SQLDecimal(DataGridView1.Rows(i).Cells("ALIQ_SN").Value.ToString.Trim))
                    Else
                        SQL = SQL & "ALIQ_SN            = '0.00'" & ","
                    End If
                    SQL = SQL & "ContaContabil      = " & aspas(DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim) & ","
                    SQL = SQL & "CodigoServico      = " & aspas(DataGridView1.Rows(i).Cells("CodigoServico").Value.ToString.Trim) & ","
                    SQL = SQL & "CodigoServicoSP      = " & aspas(DataGridView1.Rows(i).Cells("CodigoServicoSP").Value.ToString.Trim) & ","
                    SQL = SQL & "tpServicoREINF      = " & aspas(DataGridView1.Rows(i).Cells("tpServicoREINF").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagPossuiBenef      = " & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagPossuiBenef44989      = " & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef44989").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagPossuiBenef38398      = " & aspas(DataGridView1.Rows(i).Cells("FlagPossuiBenef38398").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagIgnorarConvenio34      = " & aspas(DataGridView1.Rows(i).Cells("FlagIgnorarConvenio34").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagNaoPossuiReduc      = " & aspas(DataGridView1.Rows(i).Cells("FlagNaoPossuiReduc").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagNaoPossuiReducST      = " & aspas(DataGridView1.Rows(i).Cells("FlagNaoPossuiReducST").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagCaixaEntradaNaoPossuiReduc      = " & aspas(DataGridView1.Rows(i).Cells("FlagCaixaEntradaNaoPossuiReduc").Value.ToString.Trim) & ","
                    SQL = SQL & "FlagListaBranca      = " & aspas(DataGridView1.Rows(i).Cells("FlagListaBranca").Value.ToString.Trim) & ","
                    SQL = SQL & "SIMEI           = " & aspas(DataGridView1.Rows(i).Cells("SIMEI").Value.ToString.Trim) & ","
                    SQL = SQL & "OptanteSimplesSublimiteReceitaBruta = " & aspas(DataGridView1.Rows(i).Cells("OptanteSimplesSublimiteReceitaBruta").Value.ToString.Trim) & ","
                    SQL = SQL & "TermoDeAcordo           = " & aspas(DataGridView1.Rows(i).Cells("TermoDeAcordo").Value.ToString.Trim) & ","
                    SQL = SQL & "ProdutorRuralRecolhimentoFunrural           = " & aspas(DataGridView1.Rows(i).Cells("ProdutorRuralRecolhimentoFunrural").Value.ToString.Trim) & ","
                    SQL = SQL & "DeduzirICMSdePisConfinsParticipante           = " & aspas(DataGridView1.Rows(i).Cells("DeduzirICMSdePisConfinsParticipante").Value.ToString.Trim) & ","
                    ' There is no comma after this assignment because it is the last one in the
                    ' SET list. Any new column must be added before this line, or the WHERE clause
                    ' must follow a column without its trailing comma.
                    SQL = SQL & "UltimaOrigemInformacao = " & aspas(Registro)
                    ' The update targets every row whose CnpjCpf equals the trimmed key, the same
                    ' rows the history loop compared against.
                    SQL = SQL & " where CnpjCpf = " & aspas(DataGridView1.Rows(i).Cells("CnpjCpf").Value.ToString.Trim)
                End If

                ' The insert or update for this row runs with whatever parameter was added above:
                ' none, or one for ALIQ_SN.
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                ' Clearing the parameters right after execution keeps this row's ALIQ_SN value
                ' from being bound to the next row's statement, including the existence check that
                ' starts the next loop pass.
                cmd.Parameters.Clear()

                ' One step per processed row. The final value equals Maximum only if the loop
                ' finishes.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ' Str adds a leading space to non-negative numbers, so row 4 shows as "Linha:  4".
                ' The number is the zero-based grid index, not a spreadsheet line number.
                lblUltimoRegistro.Text = "Ultimo CnpjCpf: " & DataGridView1.Rows(i).Cells("CnpjCpf").Value & "  - Linha: " & Str(i)

                ' Lets the form process pending messages between rows, so the bar and label
                ' repaint during a long import instead of only after the loop ends.
                System.Windows.Forms.Application.DoEvents()
            Next
            ' The commit is reached only after every row has been written. RetornoFuncao becomes
            ' True only after it succeeds, and the Finally block relies on that flag to decide
            ' whether to roll back.
            Transacao.Commit()
            RetornoFuncao = True
        Catch exc As OleDbException
            ' Database errors are caught before the general handler because OleDbException is more
            ' specific. Both handlers only show a message and leave RetornoFuncao False, so the
            ' caller sees False and the Finally block undoes the transaction.
            MsgBox("Mensagem do Banco de Dados: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Rolls back whenever the commit was not reached, whether a handler ran or not. The
            ' empty inner Catch stops a failing rollback (for example on a broken connection) from
            ' skipping the cleanup steps below.
            If Transacao IsNot Nothing AndAlso Not RetornoFuncao Then
                Try
                    Transacao.Rollback()
                Catch
                End Try
            End If
            ' Detaches the finished transaction and any parameters from the shared cmd, so later
            ' users of it start without them.
            If cmd IsNot Nothing Then cmd.Transaction = Nothing
            If cmd IsNot Nothing Then cmd.Parameters.Clear()
            ' The connection is closed on every path, which makes the next call's
            ' connection-string assignment and Open valid again.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        ' True means every grid row was inserted or updated and logged, and the transaction
        ' committed. False means nothing from this call was kept, apart from what the progress bar
        ' and label last showed.
        Return RetornoFuncao
    End Function

End Class
