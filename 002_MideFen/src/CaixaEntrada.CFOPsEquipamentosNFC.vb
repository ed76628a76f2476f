' Fills list views and grids from the database and writes the NFC equipment table back, with every
' SQL statement built as concatenated text and run through OleDb. Apart from
' PopularListViewCFOPSAutorizados, which opens its own connection from a string, the methods share
' class-level fields (DB, DB2, cmd, cmd2, RS, dtAdapter, SQL). Each one opens the connection when
' it is closed and closes it in Finally, so calls must not overlap. Equipment rows are shown in a
' grid by PopulaGridEquipamentosNFC, edited there, and saved back by AtualizaEquipamentosNFC under
' one transaction per connection. Most errors end in a MsgBox rather than an exception;
' PopulaGridLog is the exception.
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Web.Services
Imports System.Web
Imports System.DateTime
Imports RalvaNia

Imports System.Security.Permissions
Imports System.Security.Principal

Imports TORROREXCripto

Imports System.Xml.Serialization

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml


Imports RestSharp

Partial Public Class CaixaEntrada

    ''' <summary>
    ''' Splits four-digit CFOP codes between two lists: codes absent from
    ''' DeduzirICMSdePisConfinsCFOP go to lstCxNao and codes present go to lstCxSim. The caller's
    ''' FiltroCFOP narrows only the lstCxNao query.
    ''' </summary>
    Sub PopularListViewCFOPSAutorizados(ByRef lstCxSim As ListView, ByRef lstCxNao As ListView, ByRef TipoES As String, ByRef FiltroCFOP As String, ByVal ConnectionStringDB2 As String)

        Dim DB As New OleDb.OleDbConnection
        Dim CommandDB As New OleDb.OleDbCommand
        DB.ConnectionString = ConnectionStringDB2
        CommandDB.Connection = DB

        Dim SQL As String = ""

        ' Both lists are cleared and given their single CFOP column before any query runs, so a
        ' failed query leaves them empty rather than stale.
        FormatListViewTelas(lstCxNao)
        FormatListViewTelas(lstCxSim)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Each code is normalised by removing dots, trimming the right and keeping four
            ' characters. The length test drops shorter codes, so "5.10" becomes "510" and is
            ' excluded.
            SQL = "SELECT CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4) FROM BRANCO.MYGASGER.DBO.MyGasMatrizCFOP m with (NOLOCK) "
            SQL &= " WHERE not exists (SELECT 1 FROM DeduzirICMSdePisConfinsCFOP u with (NOLOCK) "
            SQL &= " where u.CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4)) and len(Left(Rtrim(Replace(m.CFO,'.','')),4)) = 4"

            ' TipoES "E" keeps codes below 5000; any other value, including an empty string, keeps
            ' 5000 and above. For example, "1102" goes to "E" and "5102" to the other side.
            If TipoES = "E" Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),4) < 5000"
            Else
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),4) >= 5000"
            End If

            ' The filter is matched against a prefix of the same length as the filter. Because the
            ' pattern and the prefix are equally long, '%51%' against a two-character prefix
            ' matches only "51", which makes this a prefix search. Filters that are empty or
            ' longer than four characters add no condition.
            If Len(FiltroCFOP) = 1 Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),1) like '%" + Replace(FiltroCFOP, "'", "''") + "%'"
            ElseIf Len(FiltroCFOP) = 2 Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),2) like '%" + Replace(FiltroCFOP, "'", "''") + "%'"
            ElseIf Len(FiltroCFOP) = 3 Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),3) like '%" + Replace(FiltroCFOP, "'", "''") + "%'"
            ElseIf Len(FiltroCFOP) = 4 Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),4) like '%" + Replace(FiltroCFOP, "'", "''") + "%'"
            End If

            SQL &= " order by CFOP"

            CommandDB.CommandText = SQL

            Dim RS As OleDbDataReader = CommandDB.ExecuteReader

            Dim Lin As ListViewItem
            Do While RS.Read
                Lin = lstCxNao.Items.Add(RS("CFOP").ToString.Trim)
            Loop
            RS.Close()

            ' This is the same normalisation and entry/exit split as above, but with exists
            ' instead of not exists. The two lists are therefore disjoint for a given TipoES.
            SQL = "SELECT CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4) FROM BRANCO.MYGASGER.DBO.MyGasMatrizCFOP m with (NOLOCK) "
            SQL &= " WHERE exists (SELECT 1 FROM DeduzirICMSdePisConfinsCFOP u with (NOLOCK) "
            SQL &= " where u.CFOP = Left(Rtrim(Replace(m.CFO,'.','')),4)) and len(Left(Rtrim(Replace(m.CFO,'.','')),4)) = 4"
            If TipoES = "E" Then
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),4) < 5000"
            Else
                SQL &= " and Left(Rtrim(Replace(m.CFO,'.','')),4) >= 5000"
            End If
            SQL &= " order by CFOP"

            CommandDB.CommandText = SQL

            RS = CommandDB.ExecuteReader

            Do While RS.Read
                Lin = lstCxSim.Items.Add(RS("CFOP").ToString.Trim)
            Loop
            RS.Close()

        Catch Ex As OleDbException
            ' The error is shown and the sub ends; the lists keep whatever rows were added before
            ' the failure, and Finally still closes the local connection.
            MsgBox("Erro No Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Prepares a ListView for multi-row selection in Details view, with drag and drop enabled.
    ''' </summary>
    Sub FormatListViewTelas(ByRef ListView As Windows.Forms.ListView)
        ListView.Items.Clear()
        ListView.Items.Clear()
        ListView.HideSelection = False
        ListView.MultiSelect = True
        ListView.FullRowSelect = True
        ListView.AllowColumnReorder = False
        ListView.AllowDrop = True
        ListView.View = View.Details
        ' Only lists named lstCxNao or lstCxSim get their columns rebuilt. Any other list must
        ' already have at least one column, or the Columns(0) access below throws.
        If ListView.Name = "lstCxNao" Or ListView.Name = "lstCxSim" Then
            ListView.Columns.Clear()
            ListView.Columns.Add("CFOP")
            ListView.Columns(0).Width = 130
        End If

        ListView.Columns(0).TextAlign = HorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Returns True when the log has at least one row for the given Aba, and binds every such row
    ''' to the grid.
    ''' </summary>
    Function PopulaGridLog(ByRef DataGridView1 As DataGridView, ByVal Aba As String) As Boolean
        Dim DataSet As DataSet
        PopulaGridLog = False

        DataGridView1.Columns.Clear()

        DataSet = New DataSet ' Cria um dataset que vai alimentar o dataGrid

        ' This method relies on the DB, cmd, dtAdapter and Funcoes fields being set beforehand. It
        ' has no Catch block, so database errors reach the caller.
        Try
        If DB.State = ConnectionState.Closed Then
            DB.Open()
        End If

        ' The joined user name is exposed as IdentificaoUsuario ahead of all other columns. The
        ' left join keeps log rows whose Usuario matches no CPF, and users with a blank CPF are
        ' excluded from matching. Rows come newest first.
        SQL = "select IdentificaoUsuario = u.nome,* "
        SQL &= " from TORROREXCaixaEntrada_LogAlteracao "
        SQL &= " left join Usuario u with (NOLOCK) on (u.cpf = TORROREXCaixaEntrada_LogAlteracao.Usuario) and len(rtrim(u.cpf))>0"
        SQL &= " where Aba = " & Funcoes.aspas(Aba)
        SQL &= " Order by DataHora Desc"

        cmd.CommandText = SQL
        RS = cmd.ExecuteReader()
        ' The query runs twice: once through the reader only to learn whether any row exists, and
        ' again through the adapter to fill the DataSet. The reader must be closed before Fill
        ' reuses cmd.
        If RS.Read Then PopulaGridLog = True
        RS.Close()

        dtAdapter.SelectCommand = cmd
        dtAdapter.Fill(DataSet, "Tabela")

        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Binding happens after Finally and only when no exception occurred, because an error
        ' skips these lines and leaves the grid with no columns.
        DataGridView1.DataSource = DataSet
        DataGridView1.DataMember = "Tabela"

    End Function

    ''' <summary>
    ''' Shows the equipment rows of the record identified by the Identificacao field. This method
    ''' fills the class-level DataSet field rather than a new one, so the grid shows whatever that
    ''' object holds after Fill.
    ''' </summary>
    Sub PopulaGridEquipamentosNFC(ByRef DataGridView1 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select Serie,"
            SQL &= "Digito,"
            SQL &= "CodigoLocal,"
            ' The flag is inverted for display: a stored 'S' shows as 'false', and any other
            ' value, including NULL, shows as 'true'. AtualizaEquipamentosNFC reverses this, so a
            ' stored 'S' is saved back as 'S' when the box is left unchecked.
            SQL &= "Ativo = case when Ativo = 'S' then 'false' else 'true' end"
            SQL &= " from TORROREXCaixaEntradaEquipamentoNFC (nolock)"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch Ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when a row exists for the current Identificacao with Serie equal to the
    ''' NSerieSAT field. On any error it shows a message and returns False.
    ''' </summary>
    Function ExisteEquipamentoNFC() As Boolean
        ExisteEquipamentoNFC = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select * from TORROREXCaixaEntradaEquipamentoNFC (nolock)"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
            SQL &= " and Serie = " & Funcoes.aspas(NSerieSAT)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            ExisteEquipamentoNFC = RS.Read
            RS.Close()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch Ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & Ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Replaces every equipment row of the current Identificacao with the grid's contents. It
    ''' returns True only when both transactions commit; validation failures and errors return
    ''' False.
    ''' </summary>
    Function AtualizaEquipamentosNFC(ByRef DataGridView1 As DataGridView, ByVal IDInterventor As String) As Boolean
        AtualizaEquipamentosNFC = False

        Try


            ' Every row except the new-row placeholder must have a serie value. The message gives
            ' a one-based row number, and the function leaves before any connection or transaction
            ' is touched.
            For I = 0 To DataGridView1.Rows.Count - 1
                If Not DataGridView1.Rows(I).IsNewRow Then
                    If IsDBNull(DataGridView1.Rows(I).Cells("serie").Value) Or DataGridView1.Rows(I).Cells("serie").Value Is Nothing Then
                        MsgBox("Nro serie Inválido na Linha " + Str(I + 1), MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If
                End If
            Next

            ' The transaction fields are reset so that the Catch blocks never roll back a
            ' transaction left over from an earlier call.
            objTran = Nothing
            objTran2 = Nothing

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            If DB2.State = ConnectionState.Closed Then
                DB2.Open()
            End If

            Dim Autorizado As Boolean = False

            ' An interventor is authorised only when found in TORROREXCentralizador with status
            ' 'A' and TipoRegistro 'I', where a NULL type counts as 'C'. The lookup runs on DB2
            ' before any transaction begins, and a blank ID skips it, leaving Autorizado False.
            If IDInterventor.Trim.Length <> 0 Then
                SQL = "select c.Identificacao from  TORROREXCentralizador c (nolock)"
                SQL &= " where c.Identificacao = " & Funcoes.aspas(IDInterventor)
                SQL &= " AND isnull(c.TipoRegistro,'C') = 'I'"
                SQL &= " AND status = 'A'"

                cmd2.CommandText = SQL
                RS = cmd2.ExecuteReader()
                If RS.Read Then Autorizado = True
                RS.Close()
            End If

            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            objTran2 = DB2.BeginTransaction()
            cmd2.Transaction = objTran2

            ' Delete-then-insert inside the transaction means a failure part-way through rolls
            ' back to the previous set of rows, not to a half-written one.
            SQL = "delete TORROREXCaixaEntradaEquipamentoNFC"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For I = 0 To DataGridView1.Rows.Count - 1
                ' The cells are tested by position; in the order loaded by
                ' PopulaGridEquipamentosNFC these are Serie, Digito, CodigoLocal and Ativo. A row
                ' is written only when serie is present, Digito or CodigoLocal is filled, and
                ' Ativo has a value.
                If Not IsDBNull(DataGridView1.Rows(I).Cells(0).Value) And (DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Or Not IsDBNull(DataGridView1.Rows(I).Cells(2).Value)) Then
                    If (DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Or Not IsDBNull(DataGridView1.Rows(I).Cells(2).Value)) And DataGridView1.Rows(I).Cells(3).Value IsNot Nothing Then
                        SQL = "insert into TORROREXCaixaEntradaEquipamentoNFC ("
                        SQL &= "CaixaEntrada,"
                        SQL &= "serie,"

                        SQL &= "CodigoLocal,"
                        SQL &= "Digito,"

                        SQL &= "ativo "
                        SQL &= ") values ("

                        SQL &= Funcoes.aspas(Identificacao) & ","

                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("serie").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoLocal").Value.ToString.Trim) & ","
                        SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("Digito").Value.ToString.Trim) & ","
                        ' A checked box is stored as "N" and an unchecked one as "S", matching the
                        ' inverted display in PopulaGridEquipamentosNFC.
                        SQL &= Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("ativo").FormattedValue = True, "N", "S")) & ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                End If

            Next

            ' Only with an authorised interventor are the same qualifying rows copied to DB2. Rows
            ' whose CaixaEntrada and serie already exist there are left unchanged, so DB2 is only
            ' ever added to, never cleared.
            If Autorizado Then

                For I = 0 To DataGridView1.Rows.Count - 1

                    If Not IsDBNull(DataGridView1.Rows(I).Cells(0).Value) And (DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Or Not IsDBNull(DataGridView1.Rows(I).Cells(2).Value)) Then

                        If (DataGridView1.Rows(I).Cells(1).Value IsNot Nothing Or Not IsDBNull(DataGridView1.Rows(I).Cells(2).Value)) And DataGridView1.Rows(I).Cells(3).Value IsNot Nothing Then

                            Dim ExisteCadastro As Boolean = False
                            SQL = "select  CaixaEntrada, serie from TORROREXCaixaEntradaEquipamentoNFC  (nolock)"
                            SQL &= " where CaixaEntrada = " & Funcoes.aspas(Identificacao)
                            SQL &= " and serie = " & Funcoes.aspas(DataGridView1.Rows(I).Cells("serie").Value.ToString.Trim)
                            cmd2.CommandText = SQL
                            RS = cmd2.ExecuteReader()
                            If RS.Read Then ExisteCadastro = True
                            RS.Close()
                            If Not ExisteCadastro Then
                                SQL = "insert into TORROREXCaixaEntradaEquipamentoNFC ("
                                SQL &= "CaixaEntrada,"
                                SQL &= "serie,"

                                SQL &= "CodigoLocal,"
                                SQL &= "Digito,"

                                SQL &= "ativo "
                                SQL &= ") values ("

                                SQL &= Funcoes.aspas(Identificacao) & ","
                                SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("serie").Value.ToString.Trim) & ","
                                SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("CodigoLocal").Value.ToString.Trim) & ","
                                SQL &= Funcoes.aspas(DataGridView1.Rows(I).Cells("Digito").Value.ToString.Trim) & ","
                                SQL &= Funcoes.aspas(IIf(DataGridView1.Rows(I).Cells("ativo").FormattedValue = True, "N", "S")) & ")"
                            End If
                            cmd2.CommandText = SQL
                            cmd2.ExecuteNonQuery()
                        End If
                    End If
                Next

            End If

            ' objTran is set to Nothing right after its commit so that, if the DB2 commit then
            ' fails, the Catch does not call Rollback on a transaction that has already been
            ' committed.
            objTran.Commit()
            objTran = Nothing
            objTran2.Commit()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If

        Catch Ex As OleDbException
            Dim MsgErro As String
            MsgErro = "" & Ex.Message

            ' The Nothing checks cover failures that happen before either transaction was begun,
            ' for example while opening DB2 or during the interventor lookup.
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            If Not objTran2 Is Nothing Then
                objTran2.Rollback()
            End If

            MsgBox("Aviso do Banco de Dados: " & MsgErro, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function

        Catch ex As Exception
            Dim MsgErro As String
            MsgErro = "" & ex.Message

            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If

            If Not objTran2 Is Nothing Then
                objTran2.Rollback()
            End If

            MsgBox(MsgErro, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If DB2.State = ConnectionState.Open Then
                DB2.Close()
            End If
        End Try

        ' Reached only on success, because every Catch and the validation step leave with Exit
        ' Function, whose result is still False.
        Return True

    End Function


End Class
