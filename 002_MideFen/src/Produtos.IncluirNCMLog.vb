Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Math
Imports System.Web.HttpUtility
Imports System.Security.Cryptography
Imports TORROREXCripto.Cripto
Imports TORROREXMonitorModelagem
Imports System.Drawing.Color

Partial Public Class Produtos

#Region "Declarações"
#End Region

#Region "IncluirNCMLog"
    ''' <summary>
    ''' Records NCM changes in Produtos_NCM from two grids. One grid lists products (Descricao in
    ''' cell 1, Produto in cell 2); the other maps old to new codes (De in cell 0, Para in cell 1).
    ''' Products whose current reference code has no match in the map are appended to
    ''' ProdutosNaoExistentesDePara, which is not cleared first.
    ''' </summary>
    Function IncluirNCMLog(ByVal DataInicioMudancaLegalNCM As String, ByRef MySettingsUsuarioLogin As String, ByRef DtgProdutos As DataGridView, ByRef DtgDePara As DataGridView, ByRef ProdutosNaoExistentesDePara As String) As Boolean
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' Stays False unless every step up to the report of unmatched products completes;
            ' errors are rethrown with a message prefix.
            IncluirNCMLog = False
            ' Both temp tables are created in one batch and exist only in this session, so every
            ' statement below must run through the same cmd.
            SQL = " Create table #Produtos (Produto Char(25), Descricao char(250))"
            SQL += " Create table #DePara (De Char(25), Para Char(250))"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            For row As Integer = 0 To DtgProdutos.Rows.Count - 1
                ' Only the description cell is checked for Nothing, so cell 2 must hold a value on
                ' every other row.
                If DtgProdutos.Rows(row).Cells(1).Value Is Nothing Then
                    Continue For
                End If
                SQL = "insert #Produtos (Descricao, Produto) values (" & Funcoes.aspas(DtgProdutos.Rows(row).Cells(1).Value.ToString.Trim) & "," & Funcoes.aspas(DtgProdutos.Rows(row).Cells(2).Value.ToString.Trim) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            For row As Integer = 0 To DtgDePara.Rows.Count - 1
                If DtgDePara.Rows(row).Cells(0).Value Is Nothing Then
                    Continue For
                End If
                ' Convert.ToString turns an empty Para cell into "", so only De has to be filled.
                SQL = "insert #DePara (de, para ) values (" & Funcoes.aspas(DtgDePara.Rows(row).Cells(0).Value.ToString.Trim) & "," & Funcoes.aspas(Convert.ToString(DtgDePara.Rows(row).Cells(1).Value).Trim) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            ' #insert takes the current reference code from Produtos. capitulo is its first four
            ' characters and item the next four, so "22021000" gives 2202 and 1000; the _Ant
            ' columns start as empty strings.
            SQL = " select #Produtos.Produto, #Produtos.Descricao,"
            SQL += " capitulo_Ant =convert(varchar(25),''), "
            SQL += " item_Ant =convert(varchar(25),''),"
            SQL += " ProdutoReferencialSPED_Ant = convert(varchar(25),''),"
            SQL += " DataInicioMudancaLegalNCM = " & Funcoes.SQLDate(DataInicioMudancaLegalNCM, "S", "") & ","
            SQL += " capitulo = substring(ltrim(rtrim(p.ProdutoReferencialSPED)),1,4),"
            SQL += " item = substring(ltrim(rtrim(p.ProdutoReferencialSPED)),5,4),"
            SQL += " ProdutoReferencialSPED = p.ProdutoReferencialSPED,"
            SQL += " UsuarioOperacao = " & Funcoes.aspas(MySettingsUsuarioLogin) & ","
            SQL += " DataHoraOperacao = getdate()"
            SQL += " into #insert"
            SQL += " from #Produtos "
            SQL += " inner join Produtos p on p.produto = #Produtos.produto"
            ' Fills in the previous code wherever the current code equals a Para value. For
            ' example, De "22029900" with Para "22021000" sets capitulo_Ant to 2202 and item_Ant
            ' to 9900. Rows with no match keep capitulo_Ant = ''.
            SQL += " Update #insert"
            SQL += " set capitulo_Ant = substring(ltrim(rtrim(d.de)),1,4), "
            SQL += " item_Ant = substring(ltrim(rtrim(d.de)),5,4),"
            SQL += " ProdutoReferencialSPED_Ant = d.de"
            SQL += " from #dePara d"
            SQL += " where ProdutoReferencialSPED = para"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Removes history rows with the same product, previous code and change date, so
            ' rerunning the same change replaces them rather than duplicating them.
            SQL = " Delete from Produtos_NCM "
            SQL += " where exists ( select 1 from #insert n"
            SQL += " where n.Produto = Produtos_NCM.Produto"
            SQL += " and n.capitulo_Ant = Produtos_NCM.capitulo_Ant"
            SQL += " and n.item_Ant = Produtos_NCM.item_Ant"
            SQL += " and n.DataInicioMudancaLegalNCM = Produtos_NCM.DataInicioMudancaLegalNCM) "
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = " insert Produtos_NCM ("
            SQL += " Produto,"
            SQL += " capitulo_Ant,"
            SQL += " item_Ant,"
            SQL += " ProdutoReferencialSPED_Ant,"
            SQL += " DataInicioMudancaLegalNCM,"
            SQL += " capitulo,"
            SQL += " item,"
            SQL += " ProdutoReferencialSPED,"
            SQL += " UsuarioOperacao,"
            SQL += " DataHoraOperacao ) "
            SQL += " select Produto,"
            SQL += " capitulo_Ant,"
            SQL += " item_Ant,"
            SQL += " ProdutoReferencialSPED_Ant,"
            SQL += " DataInicioMudancaLegalNCM,"
            SQL += " capitulo,"
            SQL += " item,"
            SQL += " ProdutoReferencialSPED,"
            SQL += " UsuarioOperacao,"
            SQL += " DataHoraOperacao  "
            SQL += " from #insert"
            ' Only rows whose previous code was found in the map are recorded.
            SQL += " where capitulo_Ant <> '' "
            SQL += " and not exists ( select 1 from Produtos_NCM n"
            SQL += " where n.Produto = #insert.Produto"
            SQL += " and n.capitulo_Ant = #insert.capitulo_Ant"
            SQL += " and n.item_Ant = #insert.item_Ant"
            SQL += " and n.DataInicioMudancaLegalNCM = #insert.DataInicioMudancaLegalNCM)"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Rows with no previous code are reported back to the caller as "Produto = ... -
            ' Descricao = ..." lines.
            SQL = "select * "
            SQL += "from #insert"
            SQL += " where capitulo_Ant = ''"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ProdutosNaoExistentesDePara += "Produto = " & RS("Produto").ToString.Trim & " - "
                ProdutosNaoExistentesDePara += "Descricao = " & RS("Descricao").ToString.Trim & vbNewLine
            End While
            RS.Close()
            IncluirNCMLog = True
            ' Writes a Produtos_LOG row with empty Texto for each recorded product, using the
            ' operation user and time held in #insert.
            SQL = " insert Produtos_LOG ("
            SQL += " Produto, "
            SQL += " Descricao, "
            SQL += " DataHora, "
            SQL += " Usuario,"
            SQL += " Texto, "
            SQL += " DataAlteracaoTela, "
            SQL += " UsuarioAlteracaoTela)"
            SQL += " select Produto,"
            SQL += " Descricao,"
            SQL += " Getdate(),"
            SQL += " UsuarioOperacao,"
            SQL += " '',"
            SQL += " DataHoraOperacao,"
            SQL += " UsuarioOperacao"
            SQL += " from #insert"
            SQL += " where capitulo_Ant <> '' "
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch OleDbEx As OleDbException
            Throw (New Exception("Mensagem do Banco de Dados: " + OleDbEx.Message))
        Catch ex As Exception
            Throw (New Exception("Mensagem: " + ex.Message))
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
#End Region


#Region "AssumirNCMProprio"
    ''' <summary>
    ''' Saves this instance's NCM fields and reference code on its Produtos row and writes a log
    ''' entry, both in one transaction. After the commit, when PRD is "S" and a reference code is
    ''' set, it runs SincronizaImpostos3 for the product.
    ''' </summary>
    Sub AssumirNCMProprio()
        Try
            Dim Texto As String
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran
            SQL = "update Produtos SET "
            SQL += " GeneroItem = " & Funcoes.aspas(GeneroItem) & ","
            SQL += " Capitulo = " & Funcoes.aspas(Capitulo) & ","
            SQL += " Item = " & Funcoes.aspas(ItemNCM) & ","
            SQL += " ProdutoReferencialSPED = " & Funcoes.aspas(ProdutoReferencialSPED) & ","
            SQL += " NaoSincBuffer = " & Funcoes.aspas(NaoSincBuffer) & ","
            SQL += " DataCadastramento = GETDATE(),"
            SQL += " UsuarioAlteracao = " & Funcoes.aspas(MySettingsUsuarioLogin)
            ' When PRD and NaoSincBuffer are both "S", the divergence-solution fields are cleared
            ' in the same update.
            If PRD = "S" Then
                If NaoSincBuffer = "S" Then
                    SQL += ", RevisaoDivergRespostaSolucao = ''"
                    SQL += ", RevisaoDivergUsuarioSolucao  = NULL"
                    SQL += ", RevisaoDivergDataHoraSolucao = NULL"
                End If
            End If
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' For example, NaoSincBuffer "S", a blank reference, Capitulo "2202", ItemNCM "1000"
            ' and PRD "N" give "Salvo com Vinculo NCM/REF=Desvinculado | Salvo com
            ' ProdutoReferencialSPED=<branco> | Salvo com NCM=22021000 | PRD=N".
            Texto = ""
            Texto += "Salvo com Vinculo NCM/REF=" & IIf(NaoSincBuffer = "S", "Desvinculado", "Vinculado")
            Texto += " | " & "Salvo com ProdutoReferencialSPED=" & IIf(ProdutoReferencialSPED.Trim.Length = 0, "<branco>", ProdutoReferencialSPED.Trim)
            Texto += " | " & "Salvo com NCM=" & IIf((Capitulo.Trim + ItemNCM.Trim).Length = 0, "<branco>", Capitulo.Trim + ItemNCM.Trim)
            Texto += " | PRD=" + PRD
            ' The transaction-bound cmd is passed in, so whatever the logger runs on it commits or
            ' rolls back together with the update.
            GravarLOGProduto(cmd, Produto, Descricao, MySettingsUsuarioLogin, "Assumido NCM Proprio do Cliente no Produto: " + Texto, "A", False)
            objTran.Commit()
            ' The synchronization runs after Commit, so a failure there leaves the saved update in
            ' place. objTran.Connection is Nothing once committed, so the rollback in the Catch
            ' blocks is skipped.
            If PRD = "S" And Not ProdutoReferencialSPED.Trim.Length = 0 Then
                Dim Lb As New Label
                Dim TS As New ToolStripProgressBar
                Dim TS2 As New ToolStripLabel
                SincronizaImpostos3(True, True, MySettingsUsuarioLogin, False, "", Produto, Lb)
            End If
        Catch OleDbEx As OleDbException
            Dim MsgDB As String = OleDbEx.Message
            ' Rolls back only a transaction that is still open, then rethrows with a prefix that
            ' tells a database message apart from a processing message.
            If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then objTran.Rollback()
            Throw (New Exception("Aviso do Banco de Dados: " + MsgDB))
        Catch ex As Exception
            Dim Msg = ex.Message
            If Not objTran Is Nothing AndAlso Not objTran.Connection Is Nothing Then objTran.Rollback()
            Throw (New Exception("Mensagem do Processamento: " + Msg))
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
#End Region

End Class
