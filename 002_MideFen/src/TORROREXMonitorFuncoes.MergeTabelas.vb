' Generates and runs SQL Server statements and helper values for the monitor. MergeTabelasComPK
' reads the destination table's primary-key and column lists from the sys catalog views, builds
' column lists from them, and issues a delete-only MERGE followed by an update/insert MERGE,
' optionally wrapped in caller SQL. ZipUnzip gunzips a file either to another file or into the
' ByRef string. Two list functions read active DORMENIA inboxes and either fill a ListBox or
' return comma-separated codes, while ExcluiCaixasElsariaResponsavelRevisao and AjustaAtividade
' return fragments starting with " and" for a caller's WHERE clause, the former assuming the inbox
' table is aliased e. ContemNome and ParteDeNome do whole-item matching of column names and logins
' against delimited lists.
Imports System.Net.Mail
Imports System.Web.Services.Protocols
Imports RalvaNia
Imports System.IO.File
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.IO.Compression
Imports TORROREXCripto
Imports System.Text

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Synchronises TabelaDestino with two source expressions, which are inserted verbatim after
    ''' USING and may be table names or parenthesised queries. Keys come from the destination's
    ''' primary key, so the sources must expose columns with the same names. With Debugando set, the
    ''' SQL is shown and not executed, but the connection is still opened and the metadata still
    ''' read.
    ''' </summary>
    Public Sub MergeTabelasComPK(ByVal ConnectionStringTabelaDestino As String, ByVal BaseOwnerTabelaOrigemParaMergeDelete As String, ByVal BaseOwnerTabelaOrigemParaMergeInsertUpdate As String, ByVal TabelaDestino As String, ByVal ColunasParaInsertIgnorar As String, ByVal ColunasParaUpdateIgnorar As String, ByVal ColunasUpdateComConstantes As String, ByVal PreComandoSQL As String, ByVal PosComandoSQL As String, ByVal Debugando As Boolean)
        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand
        Dim rs As OleDb.OleDbDataReader
        Dim sSQL As String = ""
        cmm.Connection = cnn
        ' On an OleDb command, zero means no timeout, so a long merge is never cut off
        ' client-side.
        cmm.CommandTimeout = 0

        Dim ColPKs As String = ""
        Dim SQLWhere As String = ""
        Dim SQLInsert As String = ""
        Dim SQLInsertValues As String = ""
        Dim SQLUpdate As String = ""

        Try
            cnn.ConnectionString = ConnectionStringTabelaDestino
            If cnn.State = ConnectionState.Closed Then
                cnn.Open()
            End If

            ' Lists the columns of the table's primary-key index. object_name matches by name
            ' alone, so the schema is not considered.
            sSQL = "select nome = sc.name from  sys.columns sc, sys.index_columns ic"
            sSQL += " where	object_name(sc.object_id) = " & aspas(TabelaDestino)
            sSQL += " and		ic.object_id = sc.object_id AND ic.column_id = sc.column_id"
            sSQL += " and ic.index_id in ( select index_id FROM sys.indexes si  where    object_name(object_id) = " & aspas(TabelaDestino) & " and is_primary_key = 1 )"

            cmm.CommandText = sSQL

            rs = cmm.ExecuteReader()

            Do While rs.Read
                ' Builds an uppercase, pipe-terminated list, e.g. "ID|COD|".
                ColPKs += rs("nome").ToString.Trim.ToUpper & "|"
            Loop

            rs.Close()

            ' A table without a primary key can't be joined reliably, so the method stops here;
            ' the generic catch below rethrows the same message.
            If ColPKs.Trim.Length = 0 Then
                Throw New Exception("Tabela Destino Não Possui PK")
            End If

            ' Removes the trailing pipe: "ID|COD|" becomes "ID|COD".
            ColPKs = ColPKs.Substring(0, ColPKs.Trim.Length - 1)

            sSQL = "select name from sys.columns where object_name(object_id) = " & aspas(TabelaDestino) & "  order by column_id"

            cmm.CommandText = sSQL

            rs = cmm.ExecuteReader()

            Do While rs.Read
                ' The ignore lists are matched with ContemNome, so any character other than a
                ' letter, digit, "_", "." or "-" separates names, e.g. "DTCRIA,USUARIO".
                If Not ContemNome(ColunasParaInsertIgnorar.Trim.ToUpper, rs("name").ToString.Trim.ToUpper) Then
                    SQLInsert += rs("name").ToString.Trim.ToUpper & ","
                    SQLInsertValues += "orig." & rs("name").ToString.Trim.ToUpper & ","
                End If
                If Not ContemNome(ColunasParaUpdateIgnorar.Trim.ToUpper, rs("name").ToString.Trim.ToUpper) Then
                    ' Key columns are left out of SET because they are the join condition of the
                    ' MERGE.
                    If Not ContemNome(ColPKs.Trim.ToUpper, rs("name").ToString.Trim.ToUpper) Then
                        SQLUpdate += "dest." & rs("name").ToString.Trim.ToUpper & " = orig." & rs("name").ToString.Trim.ToUpper & ","
                    End If
                End If
            Loop

            rs.Close()

            ' Drops the trailing comma of each list. If every column was excluded, the string is
            ' empty and Substring with length -1 throws, which ends the method through the generic
            ' catch.
            SQLInsert = SQLInsert.Substring(0, SQLInsert.Trim.Length - 1)
            SQLInsertValues = SQLInsertValues.Substring(0, SQLInsertValues.Trim.Length - 1)
            SQLUpdate = SQLUpdate.Substring(0, SQLUpdate.Trim.Length - 1)

            ' The constants are appended as written after a comma, so they must be complete SET
            ' items such as "dest.DTALT = GETDATE()".
            If ColunasUpdateComConstantes.Trim.Length <> 0 Then
                SQLUpdate += "," & vbCrLf & ColunasUpdateComConstantes
            End If

            ' Joins each key with AND: "ID|COD" gives " dest.ID =  orig.ID AND dest.COD =
            ' orig.COD".
            For cont As Integer = 0 To ColPKs.Split("|").Length - 1
                If cont = 0 Then
                    SQLWhere += " dest." & ColPKs.Split("|")(cont).Trim & " =  orig." & ColPKs.Split("|")(cont).Trim
                Else
                    SQLWhere += " AND dest." & ColPKs.Split("|")(cont).Trim & " =  orig." & ColPKs.Split("|")(cont).Trim
                End If
            Next

            sSQL = ""

            ' The pre-command goes in the same batch, ahead of both MERGE statements.
            If Not PreComandoSQL.Trim.Length = 0 Then
                sSQL = PreComandoSQL & vbCrLf
            End If

            ' First MERGE only deletes destination rows whose key is absent from the delete
            ' source; it never inserts or updates.
            sSQL += " MERGE " & TabelaDestino & " dest" & vbCrLf
            sSQL += " USING " & BaseOwnerTabelaOrigemParaMergeDelete & " orig" & vbCrLf
            sSQL += " ON	(" & SQLWhere & ")" & vbCrLf
            sSQL += " WHEN NOT MATCHED BY SOURCE THEN" & vbCrLf
            sSQL += " DELETE " & vbCrLf
            ' SQL Server requires a MERGE to end with a semicolon, which also separates it from
            ' the next MERGE.
            sSQL += " ;" & vbCrLf

            ' Runs after the delete, so a key missing from the delete source but present in this
            ' source is deleted and then inserted again.
            sSQL += " MERGE " & TabelaDestino & " dest" & vbCrLf
            sSQL += " USING " & BaseOwnerTabelaOrigemParaMergeInsertUpdate & " orig" & vbCrLf
            sSQL += " ON	(" & SQLWhere & ")" & vbCrLf
            sSQL += " WHEN MATCHED THEN" & vbCrLf
            sSQL += " UPDATE SET " & vbCrLf
            sSQL += SQLUpdate & vbCrLf
            sSQL += " WHEN NOT MATCHED BY TARGET THEN" & vbCrLf
            sSQL += " INSERT (" & vbCrLf
            sSQL += SQLInsert & vbCrLf
            sSQL += ") VALUES (" & vbCrLf
            sSQL += SQLInsertValues & vbCrLf
            sSQL += ") ;" & vbCrLf

            If Not PosComandoSQL.Trim.Length = 0 Then
                sSQL += PosComandoSQL & vbCrLf
            End If

            ' Debug mode shows the full batch in a frmMsg dialog instead of sending it.
            If Debugando Then
                Dim int_fMsgResult As New frmMsg

                int_fMsgResult.Texto = sSQL

                int_fMsgResult.ShowDialog()
            Else
                cmm.CommandText = sSQL
                cmm.ExecuteNonQuery()
            End If

        Catch exOLFB As OleDb.OleDbException
            ' Only the message is carried forward, with a prefix marking it as a database error.
            Throw New Exception("Aviso do Banco de Dados: " & exOLFB.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            ' Closes the connection on every path, including debug mode and thrown errors.
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Always gzip-decompresses Origem. When Destino holds a path, the output is written there;
    ''' when Destino is empty, it receives the decompressed bytes decoded as UTF-8 text.
    ''' </summary>
    Public Sub ZipUnzip(ByVal Acao As String, ByVal Origem As String, ByRef Destino As String)
        Dim strRetorno As String = ""

        Using inFile As New FileStream(Origem, FileMode.Open, FileAccess.Read)
            Using gzipStream As New System.IO.Compression.GZipStream(inFile, System.IO.Compression.CompressionMode.Decompress)
                Using outFile As New MemoryStream
                    ' A VB array bound is the highest index, so the buffer holds 512001 bytes.
                    Dim bytes(512000) As Byte
                    ' Reads in chunks until Read returns 0, the end of the compressed stream.
                    Dim lidos As Integer = gzipStream.Read(bytes, 0, bytes.Length)
                    Do While lidos > 0
                        outFile.Write(bytes, 0, lidos)
                        lidos = gzipStream.Read(bytes, 0, bytes.Length)
                    Loop

                    If Not Destino.Trim.Length = 0 Then
                        'grava arquivo
                        Using outFile2 As New FileStream(Destino, FileMode.Create, FileAccess.Write)
                            ' FileMode.Create overwrites any existing file at Destino.
                            outFile2.Write(outFile.ToArray, 0, CInt(outFile.Length))
                        End Using
                    Else
                        strRetorno = System.Text.Encoding.UTF8.GetString(outFile.ToArray)
                        Destino = strRetorno
                    End If
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' With ComNome = "S", fills the ListBox with fixed-width "name-code" entries and returns an
    ''' empty string. Otherwise it returns quoted codes separated by commas, suitable for an SQL IN
    ''' list.
    ''' </summary>
    Public Function LstCentralizadoresRenrirex(ByVal ComNome As String, ByRef lstCentralizador As ListBox, ByVal ConnectionStringLANROBEX As String) As String
        Dim cnn As New OleDbConnection
        Dim cmm As New OleDbCommand
        Dim rs As System.Data.OleDb.OleDbDataReader
        Dim sSQL As String
        Dim lstCaixa As String

        cnn.ConnectionString = ConnectionStringLANROBEX
        cmm.Connection = cnn
        lstCaixa = String.Empty

        Try
            If cnn.State = ConnectionState.Closed Then
                cnn.Open()
            End If
            sSQL = "select Centralizador, Nome "
            sSQL += " from TORROREXCaixaEntrada with (nolock)"
            sSQL += " where IsNull(GrupoEconomico,'') = 'DORMENIA' "
            sSQL += " and status ='A'"
            ' Keeps only inboxes that are their own centralizer.
            sSQL += " and Centralizador = Identificacao"

            cmm.CommandText = sSQL
            rs = cmm.ExecuteReader
            Do While rs.Read
                If ComNome = "S" Then
                    ' Mid after padding cuts each part to a fixed width (40 for the name, 20 for
                    ' the code), so entries line up in the list; longer names are truncated.
                    lstCentralizador.Items.Add(Mid(rs("Nome").ToString.Trim & Space(40), 1, 40) & "-" & Mid(rs("Centralizador").ToString.Trim & Space(20), 1, 20))
                Else
                    lstCaixa += aspas(rs("Centralizador").ToString.Trim)
                    lstCaixa += ","
                End If
            Loop

            If Not ComNome = "S" Then
                If lstCaixa.Length > 0 Then
                    ' Removes the trailing comma, e.g. "'A','B'," becomes "'A','B'".
                    lstCaixa = Mid(lstCaixa, 1, lstCaixa.Trim.Length - 1)
                End If
            End If
            rs.Close()

            Return lstCaixa
        Catch exOLFB As OleDb.OleDbException
            ' Errors are shown in a message box and not rethrown; the function then returns
            ' whatever had been collected, which may be empty or partial.
            MsgBox("Mensagem do Banco de Dados: " & exOLFB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
        Return lstCaixa
    End Function


    ''' <summary>
    ''' Returns the Identificacao codes of every active DORMENIA inbox as one comma-separated
    ''' string, with the same message-box error handling as LstCentralizadoresRenrirex.
    ''' </summary>
    Public Function LstCaixaEntradaDORMENIAFilhosRenrirex(ByVal ConnectionStringLANROBEX As String) As String
        Dim cnn As New OleDbConnection
        Dim cmm As New OleDbCommand
        Dim rs As System.Data.OleDb.OleDbDataReader
        Dim sSQL As String
        Dim lstCaixa As String

        cnn.ConnectionString = ConnectionStringLANROBEX
        cmm.Connection = cnn
        lstCaixa = String.Empty

        Try
            If cnn.State = ConnectionState.Closed Then
                cnn.Open()
            End If
            sSQL = "select Identificacao, Nome "
            sSQL += " from TORROREXCaixaEntrada with (nolock)"
            sSQL += " where IsNull(GrupoEconomico,'') = 'DORMENIA' "
            sSQL += " and status ='A'"

            cmm.CommandText = sSQL
            rs = cmm.ExecuteReader
            Do While rs.Read
                ' Unlike LstCentralizadoresRenrirex, codes are not quoted. All active inboxes of
                ' the group are included, both centralizers and children.
                lstCaixa += rs("Identificacao").ToString.Trim
                lstCaixa += ","
            Loop

            rs.Close()
            ' Strips the trailing comma; with no rows, the empty string is returned unchanged.
            If lstCaixa.Length > 0 Then
                lstCaixa = Mid(lstCaixa, 1, lstCaixa.Trim.Length - 1)
            End If

            Return lstCaixa
        Catch exOLFB As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & exOLFB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
        Return lstCaixa
    End Function

    ''' <summary>
    ''' Chooses an inbox filter from the user's login; branches are tested in order, so a user in
    ''' several lists gets the first one that matches. Every non-empty result references
    ''' e.Centralizador and e.Identificacao.
    ''' </summary>
    Public Function ExcluiCaixasElsariaResponsavelRevisao(ByVal UsuarioLogin As String, ByVal OrigemMonitorAlertas As Boolean, ByVal ForcarEnxergarTodos As Boolean) As String
        Dim SQL As String = ""
        Dim ListaUsuariosSSC As String = ""

        ' Joins the two lists with a pipe, which ContemNome treats as a separator.
        ListaUsuariosSSC = Diversos.ListaUsuariosExclusivosPRILAVO & "|" & Diversos.ListaUsuariosParceirosPRILAVO

        ' These users, or any call from the alert monitor, get exclusion filters;
        ' ForcarEnxergarTodos returns the empty string, so no filter is added.
        If ContemNome(ListaUsuariosSSC, UsuarioLogin.ToUpper.Trim) Or OrigemMonitorAlertas Then
            If ForcarEnxergarTodos Then
                Return SQL
            End If
            ' The centralizer inequalities are inside the subquery, so for those listed
            ' centralizers the subquery finds nothing and their inboxes stay visible despite the
            ' listed relationships.
            SQL = " and NOT exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento in (49,50,84,249,327,345,477,478,479,480,481,482,500,501)"
            SQL += " and e.Centralizador <> '02522473000184'"
            SQL += " AND e.Centralizador <> '22057449000129'"
            SQL += " AND e.Centralizador <> '04070307000110'"
            SQL += " AND e.Centralizador <> '08878596000139'"
            SQL += " AND e.Centralizador <> '06314259000193'"
            SQL += ")"
            ' Also hides inboxes linked to any relationship whose type is 7 or 8.
            SQL += " and NOT exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK), TORROREXRelacionamentos r WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento = r.IDRelacionamento"
            SQL += " and r.IDTipoRelacionamento in ('7','8')"
            SQL += ")"
            ' (07/02/2021) - Retirado da exclusão a pedidos dos usuários abaixo
            If Not ContemNome(Diversos.ListaUsuariosPRILAVOExclusivoOperacaCadastro, UsuarioLogin.ToUpper.Trim) Then
                ' The type-9 exclusion is skipped for users in
                ' ListaUsuariosPRILAVOExclusivoOperacaCadastro, so those users also see type-9
                ' inboxes.
                SQL += " and NOT exists"
                SQL += "("
                SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK), TORROREXRelacionamentos r WITH (NOLOCK)"
                SQL += " where rel.Centralizador = e.Centralizador"
                SQL += " and rel.CaixaEntrada	= e.Identificacao"
                SQL += " and rel.IDRelacionamento = r.IDRelacionamento"
                SQL += " and r.IDTipoRelacionamento = '9'"
                SQL += ")"
            End If

        ElseIf ContemNome(Diversos.ListaUsuariosELSARIA, UsuarioLogin.ToUpper.Trim) Then
            ' From here on, each user group sees only inboxes that have at least one of its listed
            ' relationships.
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento in (49,50,249,477,478,479)"
            SQL += ")"
        ElseIf ContemNome(Diversos.ListaUsuariosSLT, UsuarioLogin.ToUpper.Trim) Then
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento in (84,327,480,481,482)"
            SQL += ")"
        ElseIf ContemNome(Diversos.ListaUsuariosRevisaoPropria, UsuarioLogin.ToUpper.Trim) Then
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK), TORROREXRelacionamentos re WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento	= re.IDRelacionamento"
            SQL += " and re.IDTipoRelacionamento = 8"
            SQL += ")"
        ElseIf ContemNome(Diversos.ListaUsuariosAVG, UsuarioLogin.ToUpper.Trim) Then
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento in (345)"
            SQL += ")"
            ' inclusão renrirex 16/08/2024
        ElseIf ContemNome(Diversos.ListaUsuariosHMPX, UsuarioLogin.ToUpper.Trim) Then
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento in (501, 502)"
            SQL += ")"
        Else
            ' Users in none of the lists see only inboxes with a relationship of type 7.
            SQL = " and exists"
            SQL += "("
            SQL += " select 1 from TORROREXCaixaEntradaRelacionamentos rel WITH (NOLOCK), TORROREXRelacionamentos re WITH (NOLOCK)"
            SQL += " where rel.Centralizador = e.Centralizador"
            SQL += " and rel.CaixaEntrada	= e.Identificacao"
            SQL += " and rel.IDRelacionamento	= re.IDRelacionamento"
            SQL += " and re.IDTipoRelacionamento = 7"
            SQL += ")"
        End If

        Return SQL
    End Function

    Public Function AjustaAtividade(ByVal _IndAtiv As String, ByVal _Alias As String) As String
        ' The alias is optional: ("3", "p") gives " and  p.IndAtivProd = " followed by aspas("3"),
        ' and an empty alias leaves the column unqualified.
        Return " and  " &
            IIf(_Alias.Trim <> "", _Alias.Trim & ".", "") &
            "IndAtivProd = " & aspas(_IndAtiv)
    End Function

    ' True when Nome occurs in Lista as a whole item, not as part of a longer name.
    Private Function ContemNome(ByVal Lista As String, ByVal Nome As String) As Boolean
        ' An empty name would match at position 0 of any list, so it is rejected first.
        If Nome.Length = 0 Then Return False
        ' The ordinal comparison is case-sensitive; the callers in this class uppercase the name
        ' before calling.
        Dim pos As Integer = Lista.IndexOf(Nome, StringComparison.Ordinal)
        Do While pos >= 0
            Dim fim As Integer = pos + Nome.Length
            ' Both neighbours must be separators or the list edges. With Lista "ANA.SILVA|ANA" and
            ' Nome "ANA", the hit at 0 is followed by "." and is rejected, while the hit after the
            ' pipe ends the list and is accepted.
            If (pos = 0 OrElse Not ParteDeNome(Lista(pos - 1))) AndAlso (fim >= Lista.Length OrElse Not ParteDeNome(Lista(fim))) Then
                Return True
            End If
            ' Searching again from pos + 1 lets later occurrences be checked after a hit inside a
            ' longer name.
            pos = Lista.IndexOf(Nome, pos + 1, StringComparison.Ordinal)
        Loop
        Return False
    End Function

    Private Function ParteDeNome(ByVal c As Char) As Boolean
        ' Letters, digits, "_", "." and "-" count as part of a name; any other character, such as
        ' "|", ",", ";" or a space, separates items.
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "-"c
    End Function

End Class
