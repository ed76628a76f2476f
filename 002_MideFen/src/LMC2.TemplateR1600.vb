' Builds spreadsheet templates for the LMC and saves several tables for the class's current
' CaixaEntrada. All of it goes through the class's shared connection DB, command cmd, transaction
' objTran and SQL text field. Each database method opens DB if it is closed, writes SQL with
' positional ? markers, binds values in marker order through DefinirComando, runs the statement
' and closes DB in Finally, so calls must not overlap on one instance. MontarTemplate fills a
' DataGridView from a query only to hand it to Funcoes.ExportToExcel, and then empties it. Each
' SalvarRegistro function replaces one table's rows for the current key inside a single
' transaction and reports success through its Boolean result.
Imports System.Data.OleDb
Imports RalvaNia.TORROREXMonitorWS
Imports Excel = Microsoft.Office.Interop.Excel
#Region " LMC - Livro de Movimentação de Combustível "

Partial Public Class LMC2

#Region " Atributos - Layout 2.2 "

    ' Novos Atributos Layout 2.2
    ' -----------------------------------


    Private Sub DefinirComando(ByVal Texto As String, ByVal ParamArray Valores() As String)
        ' Rebinds the shared command for a new statement. OLE DB matches ? markers by position,
        ' not by name, so Valores must come in the same order as the markers in Texto. Clearing
        ' first drops the values of the previous statement, and a Nothing value is bound as an
        ' empty string rather than left unset. With no Valores the command runs with no
        ' parameters, as the template selects do.
        cmd.CommandText = Texto
        cmd.Parameters.Clear()
        For Each Valor As String In Valores
            cmd.Parameters.AddWithValue("?", If(Valor, String.Empty))
        Next
    End Sub

    ''' <summary>
    ''' Picks the query by Tipo and binds the result to the grid, so the grid's columns become the
    ''' sheet's headers. It then exports to PathPlanilha and reports the outcome by message box;
    ''' nothing is returned. Tipo is matched exactly, accents included, against "Encerrantes",
    ''' "Medição" and "MediçãoGrid".
    ''' </summary>
    Sub MontarTemplate(ByRef DataGridView1 As DataGridView, PathPlanilha As String, Tipo As String)
        Try
            ' Clearing columns first keeps columns from an earlier binding out of the column check
            ' and the export below.
            DataGridView1.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

#Region " Montagem do Template - Encerrantes "

            If Tipo = "Encerrantes" Then
                ' A SELECT of alias = literal pairs with no FROM returns one row. The aliases
                ' become the template's headers and the literals one sample row, with decimals
                ' written as text using a comma.
                SQL = "select DT_FECH = '01/01/2013',"
                SQL &= "NUM_BICO = '01',"
                SQL &= "desdobra = '0',"
                SQL &= "COD_ITEM = '123321',"
                SQL &= "NUM_TANQUE = '001',"
                SQL &= "VAL_FECHA  = '0,000',"
                SQL &= "VAL_ABERT  = '0,000',"
                SQL &= "VOL_AFERI  = '0,000',"
                SQL &= "VOL_VENDAS = '0,000',"
                SQL &= "NR_INTERV  = '',"
                SQL &= "MOT_INTERV = '',"
                SQL &= "NOM_INTERV = '',"
                SQL &= "CNPJ_INTERV = '',"
                SQL &= "CPF_INTERV = '',"
                SQL &= "OBSERVACAO = '',"
                SQL &= "VitimaDesdobra = 'N',"
                SQL &= "Editado = 'N'"

            End If

#End Region

#Region " Montagem do Template - Medição "

            If Tipo = "Medição" Then
                ' Same single-row literal form as above, with only the four columns of the
                ' measurement sheet.
                SQL = "select DT_FECH = '01/01/2013',"
                SQL &= "COD_ITEM = '123321',"
                SQL &= "NUM_TANQUE = '001',"
                SQL &= "FECH_FISICO = '2987,651'"

            End If

#End Region

#Region " Montagem do Template - MediçãoGrid "

            If Tipo = "MediçãoGrid" Then
                ' Calls the stored procedure with @Funcao fixed in the text. The other five
                ' arguments are ? markers, filled further down from the class's current
                ' CaixaEntrada, ANO, MES, NUM_TANQUE and COD_ITEM.
                SQL = "exec PrRFDLMC2 "
                SQL &= " @Funcao = " & Funcoes.aspas("C") & ","
                SQL &= " @CaixaEntrada = ?,"
                SQL &= " @ANO = ?,"
                SQL &= " @MES = ?,"
                SQL &= " @NUM_TANQUE = ?,"
                SQL &= " @COD_ITEM = ?"

            End If

#End Region

            If Tipo = "MediçãoGrid" Then
                ' The value order here must follow the marker order of the EXEC text above.
                DefinirComando(SQL, CaixaEntrada, ANO, MES, NUM_TANQUE, COD_ITEM)
            Else
                DefinirComando(SQL)
            End If

            Dim Ds = New DataSet()
            Dim da = New OleDbDataAdapter
            da.SelectCommand = cmd
            ' The table name "Tabela" given here is the name the grid's DataMember refers to
            ' below.
            da.Fill(Ds, "Tabela")

            If Tipo = "MediçãoGrid" Then
                ' The procedure's result carries stock columns that the measurement sheet leaves
                ' out. Remove throws if any of these names is absent, and that ends in the general
                ' error message below.
                Ds.Tables(0).Columns.Remove("ESTQ_ABERTO")
                Ds.Tables(0).Columns.Remove("VOL_ENTR")
                Ds.Tables(0).Columns.Remove("VOL_DISP")
                Ds.Tables(0).Columns.Remove("VOL_SAIDAS")
                Ds.Tables(0).Columns.Remove("ESTQ_ESCR")
                Ds.Tables(0).Columns.Remove("VAL_AJ_PERDA")
                Ds.Tables(0).Columns.Remove("VAL_AJ_GANHO")
                ' Each returned row becomes a blank line for the physical closing reading, with
                ' item and tank forced to the current filter values, so only FECH_FISICO is left
                ' to fill in.
                For I As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                    Ds.Tables.Item(0).Rows(I).Item("FECH_FISICO") = "0,000"
                    Ds.Tables.Item(0).Rows(I).Item("COD_ITEM") = COD_ITEM
                    Ds.Tables.Item(0).Rows(I).Item("NUM_TANQUE") = NUM_TANQUE
                Next
            End If
            DataGridView1.DataSource = Ds
            DataGridView1.DataMember = "Tabela"

            ' Columns are generated from the bound table, so zero columns means the query gave no
            ' schema. A table that has columns but no rows is still exported.
            If DataGridView1.Columns.Count = 0 Then
                MsgBox("Não Existem Registros Na GRID Para Serem Exportados", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            Else
                ' An export failure shows its own message and leaves without the success message;
                ' Finally still runs.
                Try
                    Funcoes.ExportToExcel(DataGridView1, PathPlanilha, False, False)
                    MsgBox("Planilha Salva com Sucesso em: " & PathPlanilha)
                Catch ex As Exception
                    MsgBox("Planilha Não Foi Salva.", MsgBoxStyle.Critical, "MENSAGEM")
                    Exit Sub
                End Try
            End If

        Catch exc As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Runs even after Exit Sub, closing the connection and removing the grid's columns.
            ' The grid therefore serves only as a carrier for the export and shows nothing
            ' afterwards.
            If DB.State = ConnectionState.Open Then DB.Close()
            DataGridView1.Columns.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the R1600 rows of the current CaixaEntrada, ANO and MES with the rows of Tabela,
    ''' which needs COD_PART, TOT_CREDITO and TOT_DEBITO columns. Returns True only after the
    ''' commit; on any failure it rolls back and returns False. An empty-string ColecaoErros
    ''' collects the error text for the caller, while Nothing shows it in a message box instead.
    ''' </summary>
    Function SalvarRegistroR1600(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        Dim lOK As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The delete and every insert share one transaction, so a failing row leaves the
            ' earlier data in place. An empty Tabela commits with that period emptied.
            objTran = DB.BeginTransaction
            ' OleDb requires a command to carry the connection's pending transaction; without this
            ' assignment ExecuteNonQuery throws.
            cmd.Transaction = objTran

            SQL = "DELETE R1600"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO=?"
            SQL += " AND MES=?"

            DefinirComando(SQL, CaixaEntrada, ANO, MES)
            cmd.ExecuteNonQuery()
            ' Each row is rebound in INSERT column order as trimmed text, and the two totals go
            ' through Funcoes.SQLDecimal before binding.
            For I As Integer = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO R1600("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_PART,"
                SQL += "TOT_CREDITO,"
                SQL += "TOT_DEBITO"
                SQL += ") VALUES (?,?,?,?,?,?)"

                DefinirComando(SQL, CaixaEntrada, ANO, MES,
                               Tabela.Rows(I).Item("COD_PART").ToString.Trim,
                               Funcoes.SQLDecimal(Tabela.Rows(I).Item("TOT_CREDITO").ToString.Trim),
                               Funcoes.SQLDecimal(Tabela.Rows(I).Item("TOT_DEBITO").ToString.Trim))
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            lOK = True
        Catch exc As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                ' A rollback is attempted only while the connection is open and a transaction
                ' object exists.
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            ' A non-Nothing ColecaoErros lets the caller gather errors. Each message ends with a
            ' line break, so messages from several saves can pile up in one string.
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += "Erro No Banco de Dados: " & exc.Message & vbNewLine
            Else
                MsgBox("Erro No Banco de Dados: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += ex.Message & vbNewLine
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return lOK
    End Function

    ''' <summary>
    ''' Same replace-in-one-transaction flow as SalvarRegistroR1600, applied to R1601 and keyed by
    ''' CaixaEntrada, ANO and MES. Tabela needs COD_PART_IP, COD_PART_IT, TOT_VS, TOT_ISS and
    ''' TOT_OUTROS.
    ''' </summary>
    Function SalvarRegistroR1601(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        Dim lOK As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            SQL = "DELETE R1601"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO=?"
            SQL += " AND MES=?"

            DefinirComando(SQL, CaixaEntrada, ANO, MES)
            cmd.ExecuteNonQuery()
            For I As Integer = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO R1601("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_PART_IP,"
                SQL += "COD_PART_IT,"
                SQL += "TOT_VS,"
                SQL += "TOT_ISS,"
                SQL += "TOT_OUTROS"
                SQL += ") VALUES (?,?,?,?,?,?,?,?)"

                ' Eight values for eight markers, in INSERT column order, with the three totals
                ' passed through Funcoes.SQLDecimal.
                DefinirComando(SQL, CaixaEntrada, ANO, MES,
                               Tabela.Rows(I).Item("COD_PART_IP").ToString.Trim,
                               Tabela.Rows(I).Item("COD_PART_IT").ToString.Trim,
                               Funcoes.SQLDecimal(Tabela.Rows(I).Item("TOT_VS").ToString.Trim),
                               Funcoes.SQLDecimal(Tabela.Rows(I).Item("TOT_ISS").ToString.Trim),
                               Funcoes.SQLDecimal(Tabela.Rows(I).Item("TOT_OUTROS").ToString.Trim))
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            lOK = True
        Catch exc As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += "Erro No Banco de Dados: " & exc.Message & vbNewLine
            Else
                MsgBox("Erro No Banco de Dados: " & exc.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += ex.Message & vbNewLine
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return lOK
    End Function

#Region " Novos métodos TORROREXBombasLMC, TORROREXLacresLMC, TORROREXBicosLMC"

    ''' <summary>
    ''' Replaces the TORROREXBombasLMC rows of the current CaixaEntrada with Tabela's SERIE,
    ''' FABRICANTE, MODELO and TIPO_MEDICAO values in one transaction. Returns True only after the
    ''' commit.
    ''' </summary>
    Function SalvarRegistroTORROREXBombasLMC(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        Dim lOK As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            ' The delete is keyed by CaixaEntrada alone, so every row of that key is replaced
            ' whatever its ANO or MES.
            SQL = "DELETE TORROREXBombasLMC"
            SQL &= " WHERE CaixaEntrada = ?"
            DefinirComando(SQL, CaixaEntrada)
            cmd.ExecuteNonQuery()
            For I As Integer = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO TORROREXBombasLMC("
                SQL &= " CaixaEntrada,"
                SQL &= " SERIE,"
                SQL &= " FABRICANTE,"
                SQL &= " MODELO,"
                SQL &= " TIPO_MEDICAO"
                SQL &= ") VALUES (?,?,?,?,?)"

                DefinirComando(SQL, CaixaEntrada,
                               Tabela.Rows(I).Item("SERIE").ToString.Trim,
                               Tabela.Rows(I).Item("FABRICANTE").ToString.Trim,
                               Tabela.Rows(I).Item("MODELO").ToString.Trim,
                               Tabela.Rows(I).Item("TIPO_MEDICAO").ToString.Trim)
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            lOK = True
        Catch exc As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            ' Here the message is appended even when ColecaoErros starts as Nothing, since string
            ' concatenation treats Nothing as empty; no message box is shown.
            ColecaoErros += "Erro No Banco de Dados: " & exc.Message & vbNewLine
        Catch ex As Exception
            ' Other exceptions, such as a missing column in Tabela, are rolled back and show up
            ' only in the False result.
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return lOK
    End Function

    ''' <summary>
    ''' Replaces the TORROREXLacresLMC rows of the current CaixaEntrada in one transaction, using
    ''' the same flow as the pump method above. The values come from Tabela's SERIE, NUM_LACRE and
    ''' DT_APLICACAO columns.
    ''' </summary>
    Function SalvarRegistroTORROREXLacresLMC(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        Dim lOK As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            SQL = "DELETE TORROREXLacresLMC"
            SQL &= " WHERE CaixaEntrada = ?"
            DefinirComando(SQL, CaixaEntrada)
            cmd.ExecuteNonQuery()
            For I As Integer = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO TORROREXLacresLMC("
                SQL &= " CaixaEntrada,"
                SQL &= " SERIE,"
                SQL &= " NUM_LACRE,"
                SQL &= " DT_APLICACAO"
                SQL &= ") VALUES (?,?,?,?)"

                ' DT_APLICACAO text is parsed by CDate under the current culture and rewritten
                ' year first. Under a day/month/year culture, "05/03/2014" becomes 2014/03/05,
                ' with the slashes output as that culture's date separator. Text that CDate cannot
                ' parse throws and rolls back the whole save.
                DefinirComando(SQL, CaixaEntrada,
                               Tabela.Rows(I).Item("SERIE").ToString.Trim,
                               Tabela.Rows(I).Item("NUM_LACRE").ToString.Trim,
                               Format(CDate(Tabela.Rows(I).Item("DT_APLICACAO").ToString.Trim), "yyyy/MM/dd"))
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            lOK = True
        Catch exc As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            ColecaoErros += "Erro No Banco de Dados: " & exc.Message & vbNewLine
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return lOK
    End Function

    ''' <summary>
    ''' Replaces the TORROREXBicosLMC rows of the current CaixaEntrada with Tabela's SERIE,
    ''' NUM_BICO, COD_ITEM and NUM_TANQUE values in one transaction. It uses the same delete,
    ''' insert, commit and error handling as the other two methods in this region.
    ''' </summary>
    Function SalvarRegistroTORROREXBicosLMC(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        Dim lOK As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            SQL = "DELETE TORROREXBicosLMC"
            SQL &= " WHERE CaixaEntrada = ?"
            DefinirComando(SQL, CaixaEntrada)
            cmd.ExecuteNonQuery()
            For I As Integer = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO TORROREXBicosLMC("
                SQL &= " CaixaEntrada,"
                SQL &= " SERIE,"
                SQL &= " NUM_BICO,"
                SQL &= " COD_ITEM,"
                SQL &= " NUM_TANQUE "
                SQL &= ") VALUES (?,?,?,?,?)"

                ' Five values for five markers, trimmed text in INSERT column order.
                DefinirComando(SQL, CaixaEntrada,
                               Tabela.Rows(I).Item("SERIE").ToString.Trim,
                               Tabela.Rows(I).Item("NUM_BICO").ToString.Trim,
                               Tabela.Rows(I).Item("COD_ITEM").ToString.Trim,
                               Tabela.Rows(I).Item("NUM_TANQUE").ToString.Trim)
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            lOK = True
        Catch exc As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            ColecaoErros += "Erro No Banco de Dados: " & exc.Message & vbNewLine
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
        Finally
            ' Closing in Finally leaves DB closed after every call, which the open-if-closed check
            ' at the start of the next method relies on.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return lOK
    End Function


#End Region

#End Region

End Class

#End Region
