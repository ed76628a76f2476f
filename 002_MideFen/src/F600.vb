Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Data.DataTable
Imports System.Windows.Forms


''' <summary>
''' Keeps one F600 record in its public string fields and moves it to and from the F600 table. Every
''' statement is built by string concatenation on the shared connection. The record is identified by
''' CaixaEntrada, ANO, MES, IND_NAT_RET, DT_RET and CNPJ, so the caller fills those fields before
''' calling any method.
''' </summary>
Public Class F600

    ''' <summary>
    ''' Supplies aspas and SQLDecimal, which every statement uses to turn field values into SQL
    ''' literal text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' One connection shared by all methods: each opens it only if closed and closes it in Finally,
    ''' so it never stays open between calls.
    ''' </summary>
    Dim DB As New OleDbConnection()
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' Reused by PopulaGridF600 and cleared before each fill, so the grid bound to it always shows
    ''' only the latest query.
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' First 8 characters of CaixaEntrada, set in the constructor and written only by the insert;
    ''' with a 14-character CaixaEntrada, Mid keeps the first 8, and a shorter value is kept whole.
    ''' </summary>
    Dim CaixaEntradaMatriz As String = ""

    ''' <summary>
    ''' Public fields serve as inputs for the key and values, and as outputs of SelectRegistroF600;
    ''' all are text, so DT_RET must be accepted by CDate or every method fails with a message.
    ''' </summary>
    Public REG As String = ""
    Public IND_NAT_RET As String = ""
    Public DT_RET As String = ""
    Public VL_BC_RET As String = ""
    Public VL_RET As String = ""
    Public COD_REC As String = ""
    Public IND_NAT_REC As String = ""
    Public CNPJ As String = ""
    Public VL_RET_PIS As String = ""
    Public VL_RET_COFINS As String = ""
    Public IND_DEC As String = ""
    Public CodCred As String = ""
    Public MES As String = ""
    Public ANO As String = ""
    ''' <summary>
    ''' Defaults to "M", which the grid shows as Manual; only the insert writes it, and the update
    ''' leaves the stored Origem as it was.
    ''' </summary>
    Public Origem As String = "M"

    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
        CaixaEntradaMatriz = Mid(_CaixaEntrada, 1, 8)
        ' The SPED connection is preferred; when its string is empty, the CENTRALIZADOR string is
        ' used instead.
        DB.ConnectionString = ConnectionStringSPED
        If ConnectionStringSPED.Length = 0 Then
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
        End If
        cmd.Connection = DB

    End Sub

    ''' <summary>
    ''' Loads the record matching the key fields into the public fields. If no row matches, the
    ''' fields keep their values and the result is still True, so True does not mean found. False
    ''' comes only from an exception, after a message box.
    ''' </summary>
    Function SelectRegistroF600() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT * FROM F600 (nolock)"
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND ANO=" & Val(ANO)
            SQL &= " AND MES=" & Val(MES)
            SQL &= " AND IND_NAT_RET=" & Funcoes.aspas(IND_NAT_RET)
            ' CDate parses DT_RET and Format writes it as year/month/day with zero padding, so the
            ' compared text does not depend on the machine's display format.
            SQL &= " AND DT_RET=" & Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd"))
            SQL &= " AND CNPJ = " & Funcoes.aspas(CNPJ)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first matching row is read; any further rows are ignored.
            If RS.Read Then
                IND_NAT_RET = RS("IND_NAT_RET").ToString.Trim
                ' DT_RET now holds the column's text form, which later calls pass through CDate
                ' again.
                DT_RET = RS("DT_RET").ToString.Trim
                VL_BC_RET = RS("VL_BC_RET").ToString.Trim
                VL_RET = RS("VL_RET").ToString.Trim
                COD_REC = RS("COD_REC").ToString.Trim
                IND_NAT_REC = RS("IND_NAT_REC").ToString.Trim
                CNPJ = RS("CNPJ").ToString.Trim
                VL_RET_PIS = RS("VL_RET_PIS").ToString.Trim
                VL_RET_COFINS = RS("VL_RET_COFINS").ToString.Trim
                IND_DEC = RS("IND_DEC").ToString.Trim
                CodCred = RS("CodCred").ToString.Trim
                Origem = RS("Origem").ToString.Trim
            End If
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return False
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return False
        Finally
            ' Closes a reader left open by an exception before the connection is closed.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Inserts the current fields as a new row unless a row with the same key already exists. A
    ''' duplicate only shows a warning and still returns True. An exception leaves the function
    ''' without a Return, so it yields the Boolean default False.
    ''' </summary>
    Function IncluirRegistroF600() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = " SELECT COUNT(*) FROM F600 "
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND ANO = " & Funcoes.aspas(ANO)
            SQL &= " AND MES = " & Funcoes.aspas(MES)
            SQL &= " AND IND_NAT_RET = " & Funcoes.aspas(IND_NAT_RET)
            SQL &= " AND DT_RET = " & Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd"))
            SQL &= " AND CNPJ = " & Funcoes.aspas(CNPJ)
            cmd.CommandText = SQL
            ' The count comes back as an object; its text is read with Val, so any count of 1 or
            ' more is treated as a duplicate.
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("Registro F600 já Cadastrado.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Else
                SQL = "INSERT INTO F600("
                SQL &= "CaixaEntrada,"
                SQL &= "CaixaEntradaMatriz,"
                SQL &= "ANO,"
                SQL &= "MES,"
                SQL &= "IND_NAT_RET,"
                SQL &= "DT_RET,"
                SQL &= "VL_BC_RET,"
                SQL &= "VL_RET,"
                SQL &= "COD_REC,"
                SQL &= "IND_NAT_REC,"
                SQL &= "CNPJ,"
                SQL &= "VL_RET_PIS,"
                SQL &= "VL_RET_COFINS,"
                SQL &= "IND_DEC,"
                SQL &= "CodCred,"
                SQL &= "Origem"
                SQL &= ") VALUES ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(CaixaEntradaMatriz) & ","
                ' Val turns empty or non-numeric text into 0 and stops at the first non-digit, so
                ' "07" becomes 7 and "" becomes 0.
                SQL &= "" & Val(ANO) & ","
                SQL &= "" & Val(MES) & ","
                SQL &= Funcoes.aspas(IND_NAT_RET) & ","
                SQL &= Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd")) & ","
                ' Monetary fields go through SQLDecimal rather than aspas, so they are written as
                ' numeric literals instead of quoted text.
                SQL &= Funcoes.SQLDecimal(VL_BC_RET) & ","
                SQL &= Funcoes.SQLDecimal(VL_RET) & ","
                SQL &= Funcoes.aspas(COD_REC) & ","
                SQL &= Funcoes.aspas(IND_NAT_REC) & ","
                SQL &= Funcoes.aspas(CNPJ) & ","
                SQL &= Funcoes.SQLDecimal(VL_RET_PIS) & ","
                SQL &= Funcoes.SQLDecimal(VL_RET_COFINS) & ","
                SQL &= Funcoes.aspas(IND_DEC) & ","
                SQL &= Funcoes.aspas(CodCred) & ","
                SQL &= Funcoes.aspas(Origem)
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            Return True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Rewrites the value fields of the row matching the key fields. IND_NAT_RET and DT_RET are set
    ''' to the same values the WHERE clause matches, so they cannot change through this method.
    ''' CNPJ, Origem and CaixaEntradaMatriz are never touched. If no row matches, nothing changes
    ''' and it still returns True.
    ''' </summary>
    Function AlterarRegistroF600() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "UPDATE F600"
            SQL &= " SET"
            SQL &= " IND_NAT_RET=" & Funcoes.aspas(IND_NAT_RET) & ","
            SQL &= " DT_RET=" & Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd")) & ","
            SQL &= " VL_BC_RET=" & Funcoes.SQLDecimal(VL_BC_RET) & ","

            SQL &= " VL_RET=" & Funcoes.SQLDecimal(VL_RET) & ","
            SQL &= " COD_REC=" & Funcoes.aspas(COD_REC) & ","
            SQL &= " IND_NAT_REC=" & Funcoes.aspas(IND_NAT_REC) & ","
            SQL &= " VL_RET_PIS=" & Funcoes.SQLDecimal(VL_RET_PIS) & ","
            SQL &= " VL_RET_COFINS=" & Funcoes.SQLDecimal(VL_RET_COFINS) & ","
            SQL &= " IND_DEC=" & Funcoes.aspas(IND_DEC) & ","
            SQL &= " CodCred=" & Funcoes.aspas(CodCred)


            ' The WHERE clause uses the current field values, so the key fields must still hold
            ' the stored record's values when this runs.
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND ANO=" & Val(ANO)
            SQL &= " AND MES=" & Val(MES)
            SQL &= " AND IND_NAT_RET=" & Funcoes.aspas(IND_NAT_RET)
            SQL &= " AND DT_RET=" & Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd"))
            SQL &= " AND CNPJ = " & Funcoes.aspas(CNPJ)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row matching the key fields; no match is not an error and still returns True,
    ''' and an exception yields False.
    ''' </summary>
    Function ExcluirRegistroF600() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE F600"
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND ANO=" & Val(ANO)
            SQL &= " AND MES=" & Val(MES)
            SQL &= " AND IND_NAT_RET=" & Funcoes.aspas(IND_NAT_RET)
            SQL &= " AND DT_RET=" & Funcoes.aspas(Format(CDate(DT_RET), "yyyy/MM/dd"))
            SQL &= " AND CNPJ = " & Funcoes.aspas(CNPJ)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    ''' <summary>
    ''' Lists every record of the current CaixaEntrada, ANO and MES in the given grid, bound through
    ''' DataSet table "Tabela".
    ''' </summary>
    Sub PopulaGridF600(ByRef dgv As DataGridView)

        Try

            ' Clearing the columns lets the grid regenerate them from the query's column list when
            ' it is bound again.
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT "
            SQL &= " IND_NAT_RET, "
            SQL &= " DT_RET, "
            SQL &= " VL_BC_RET, "
            SQL &= " VL_RET, "
            SQL &= " CNPJ, "
            SQL &= " IND_NAT_REC, "
            SQL &= " COD_REC, "
            SQL &= " VL_RET_PIS, "
            SQL &= " VL_RET_COFINS, "
            SQL &= " IND_DEC, "
            SQL &= " CodCred, "
            ' Maps 'M' to Manual and any other value to Calculado; a NULL Origem fails the
            ' comparison and also shows as Calculado.
            SQL &= " Origem = case when Origem = 'M' then 'Manual' else 'Calculado' end "
            SQL &= " FROM F600 (nolock)"
            SQL &= " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND ANO = " & Funcoes.aspas(ANO)
            SQL &= " AND MES = " & Funcoes.aspas(MES)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Without Clear, Fill would add these rows to those already in "Tabela" from an
            ' earlier call.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")

            ' The connection is closed before binding, since the grid reads only from the filled
            ' DataSet.
            If DB.State = ConnectionState.Open Then DB.Close()

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub


End Class
