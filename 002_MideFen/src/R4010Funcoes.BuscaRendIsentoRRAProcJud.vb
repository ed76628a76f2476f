' Loads rows from the R4010REINF tables (RendIsento, InfoProcRet, DedSusp, DedSuspBenefPen,
' InfoRRA, InfoRRAIdeAdv, InfoProcJud, InfoProcJudIdeAdv) into one dataset per table. Every query
' method follows the same path: it clears its dataset, opens the class-level DB connection if it
' is closed, and puts SQL with positional ? markers on the shared cmd. It then binds the
' class-level ID, Ano, Mes and CaixaEntrada prefix, plus the caller's sequence keys, through
' DefineParametrosFiltro, fills the dataset and closes the connection. Because cmd, dtAdapter and
' SQL are shared fields, each call overwrites the previous command text and parameters, so calls
' must run one after another.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports RalvaNia
Imports System.Math
Imports System.Web.Services.Protocols
Imports Ionic.Utils.Zip

Partial Public Class R4010Funcoes

#Region "Procedures Query & Combos"

    ''' <summary>
    ''' Fills table "RendIsento" of DataSetRendIsento with the rows whose ID, Ano, Mes and inbox
    ''' prefix match the class fields and whose two sequence keys match the arguments. If nothing
    ''' matches, or the query fails, the table ends up empty because the dataset is cleared before
    ''' anything else runs.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010RendIsento(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetRendIsento.Clear()

            ' The connection string is assigned only while the connection is closed, because
            ' ADO.NET refuses to change it on an open connection.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpIsencao,"
            SQL += " vlrIsento,"
            SQL += " descRendimento,"
            SQL += " dtLaudo"
            SQL += " from R4010REINFRendIsento b with (NOLOCK)"
            ' The ? markers are positional: the provider fills them in the order the parameters
            ' were added, so the @pN names given in DefineParametrosFiltro play no part in
            ' matching.
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            ' With start 0 and length 8, SQL Server's SUBSTRING yields only the first 7
            ' characters, which is the same slice Mid(CaixaEntrada, 1, 7) takes on the client. For
            ' example, "ABCDEFGHIJ" becomes "ABCDEFG" on both sides.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            ' ID is fixed by the filter, so in practice rows come back in ascending Sequencial
            ' order.
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            ' The argument order here must mirror the six ? markers above: ID, Ano, Mes, inbox
            ' prefix, idePgto key, infoPgto key. Swapping two of them silently filters on the
            ' wrong column.
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            ' Fill creates the "RendIsento" table on first use and appends to it afterwards. The
            ' earlier Clear is what keeps rows from a previous call from mixing with these.
            dtAdapter.Fill(DataSetRendIsento, "RendIsento")
        Catch ex As OleDbException
            ' Only the message text is carried into the new exception, with a database prefix for
            ' provider errors and a generic prefix for everything else.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' The connection is closed even if it was already open on entry, so every call leaves
            ' it closed and the next one reopens it.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as BuscaRegistrosIDR4010RendIsento, reading R4010REINFInfoProcRet into table
    ''' "InfoProcRet" of DataSetInfoProcRet with the same six filters.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoProcRet(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetInfoProcRet.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpProcRet,"
            SQL += " nrProcRet,"
            SQL += " codSusp,"
            SQL += " vlrNRetido,"
            SQL += " vlrDepJud,"
            SQL += " vlrCmpAnoCal,"
            SQL += " vlrCmpAnoAnt,"
            SQL += " vlrRendSusp"
            SQL += " from R4010REINFInfoProcRet b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            ' Six values for six markers, in the same order as the where clause.
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoProcRet, "InfoProcRet")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Goes one level deeper than InfoProcRet: besides the idePgto and infoPgto keys, rows must
    ''' also match the Sequencial_infoProcRet of their parent InfoProcRet row. Results go to table
    ''' "DedSusp" of DataSetDedSusp.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010DedSusp(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String, ByVal Sequencial_infoProcRet As String)
        Try
            'Limpando o dataset
            DataSetDedSusp.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " Sequencial_infoProcRet,"
            SQL += " indTpDeducao,"
            SQL += " vlrDedSusp"
            SQL += " from R4010REINFDedSusp b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " and Sequencial_infoProcRet = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            ' The seventh value binds to the Sequencial_infoProcRet marker, so it must stay last.
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto, Sequencial_infoProcRet)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetDedSusp, "DedSusp")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deepest level of the chain: rows are selected by all four parent sequence keys, down to the
    ''' DedSusp row they belong to, and go to table "DedSuspBenefPen" of DataSetDedSuspBenefPen.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010DedSuspBenefPen(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String,
                                                    ByVal Sequencial_infoProcRet As String, ByVal Sequencial_dedSusp As String)
        Try
            'Limpando o dataset
            DataSetDedSuspBenefPen.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " Sequencial_infoProcRet,"
            SQL += " Sequencial_dedSusp,"
            SQL += " cpfDep,"
            SQL += " vlrDepenSusp"
            SQL += " from R4010REINFDedSuspBenefPen b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " and Sequencial_infoProcRet = ?"
            SQL += " and Sequencial_dedSusp = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            ' Eight values in where-clause order; Sequencial_dedSusp binds to the final marker.
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto, Sequencial_infoProcRet, Sequencial_dedSusp)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetDedSuspBenefPen, "DedSuspBenefPen")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same six-filter flow, reading R4010REINFInfoRRA into table "InfoRRA" of DataSetInfoRRA.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoRRA(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetInfoRRA.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpProcRRA,"
            SQL += " nrProcRRA,"
            SQL += " indOrigRec,"
            SQL += " descRRA,"
            SQL += " qtdMesesRRA,"
            SQL += " cnpjOrigRecurso,"
            SQL += " vlrDespCustas,"
            SQL += " vlrDespAdvogados"
            SQL += " from R4010REINFInfoRRA b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoRRA, "InfoRRA")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same six-filter flow, reading R4010REINFInfoRRAIdeAdv into table "InfoRRAIdeAdv" of
    ''' DataSetInfoRRAIdeAdv. Rows are keyed only by idePgto and infoPgto, not by a particular
    ''' InfoRRA row.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoRRAIdeAdv(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetInfoRRAIdeAdv.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpInscAdv,"
            SQL += " nrInscAdv,"
            SQL += " vlrAdv"
            SQL += " from R4010REINFInfoRRAIdeAdv b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoRRAIdeAdv, "InfoRRAIdeAdv")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same six-filter flow, reading R4010REINFInfoProcJud into table "InfoProcJud" of
    ''' DataSetInfoProcJud.
    ''' </summary>
    Public Sub BuscaRegistroIDR4010InfoProcJud(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetInfoProcJud.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " nrProc,"
            SQL += " indOrigRec,"
            SQL += " cnpjOrigRecurso,"
            SQL += " descr,"
            SQL += " vlrDespCustas,"
            SQL += " vlrDespAdvogados"
            SQL += " from R4010REINFInfoProcJud b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoProcJud, "InfoProcJud")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same six-filter flow, reading R4010REINFInfoProcJudIdeAdv into table "InfoProcJudIdeAdv" of
    ''' DataSetInfoProcJudIdeAdv. As with the RRA lawyers, rows are tied to the payment keys, not to
    ''' a specific InfoProcJud row.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoProcJudIdeAdv(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            'Limpando o dataset
            DataSetInfoProcJudIdeAdv.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " tpInscAdv,"
            SQL += " nrInscAdv,"
            SQL += " vlrAdv"
            SQL += " from R4010REINFInfoProcJudIdeAdv b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "

            cmd.CommandText = SQL
            DefineParametrosFiltro(ID, Ano, Mes, Mid(CaixaEntrada, 1, 7), Sequencial_idePgto, Sequencial_infoPgto)

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoProcJudIdeAdv, "InfoProcJudIdeAdv")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds each value, in argument order, to the next ? marker of the shared cmd; the ParamArray
    ''' lets the same helper serve queries with six, seven or eight markers. Every value is sent as
    ''' a string.
    ''' </summary>
    Private Sub DefineParametrosFiltro(ByVal ParamArray valores() As String)
        ' Clearing first matters because cmd is reused across calls; otherwise the parameters from
        ' the previous query would stay in front and shift every marker.
        cmd.Parameters.Clear()
        For i As Integer = 0 To valores.Length - 1
            ' A Nothing value is sent as an empty string rather than as a null parameter, so a
            ' missing key becomes a comparison with '' instead of failing the call.
            cmd.Parameters.AddWithValue("@p" & i.ToString(), If(valores(i), String.Empty))
        Next
    End Sub

#End Region

End Class
