' Fills inbox lookup tables and grids from the database through class-level members shared by
' every method: the DB connection, the SQL text, cmd, dtAdapter and DataSet. Each method opens DB
' only if it is closed, builds its query into SQL, points dtAdapter at cmd, fills, then closes the
' connection. The equipment grid is filtered by the current Identificacao, and the totalizer grid
' by both Identificacao and NroFabricacao, so those members must be set before the calls. Both
' grid methods bind to the same "Tabela" member of the shared DataSet.
Imports System.Data.OleDb

Partial Public Class CaixaEntrada


    ''' <summary>
    ''' Adds to Tabela the inbox establishments whose Identificacao also has a row in
    ''' [BRANCO].MYGASGER.dbo.RFDCaixaEntrada for the given centralizer with a nonzero GDFELight.
    ''' When Manifestacao is True, the result also carries that column.
    ''' </summary>
    Public Sub PopulaTabelaGDFELight(ByRef Tabela As DataTable, MySettingsIDCentralizador As String, Manifestacao As Boolean)

        If DB.State = ConnectionState.Closed Then DB.Open()

        SQL = "select  "
        SQL = SQL & " e.Identificacao,"
        SQL = SQL & " e.Nome,"
        SQL = SQL & " e.Endereco,"
        SQL = SQL & " e.Nro,"
        SQL = SQL & " e.Complemento,"
        SQL = SQL & " e.Bairro,"
        SQL = SQL & " e.CodigoCidade,"
        SQL = SQL & " e.Cidade,"
        SQL = SQL & " e.UF,"
        SQL = SQL & " e.CEP,"
        SQL = SQL & " e.email,"
        SQL = SQL & " e.Telefone,"
        SQL = SQL & " e.IE,"
        SQL = SQL & " e.Suframa,"
        SQL = SQL & " e.InscricaoMunicipal,"
        SQL = SQL & " e.OptanteSimplesNacional,"
        SQL = SQL & " e.RegimeTributario,"
        SQL = SQL & " e.IndAtiv,"
        SQL = SQL & " e.CLAS_ESTAB_IND,"
        SQL = SQL & " e.Contato"
        ' The leading comma is needed because Contato closes the column list without one.
        If Manifestacao Then SQL = SQL & ", e.Manifestacao"
        SQL = SQL & " from RFDCaixaEntrada e with (NOLOCK)"
        SQL = SQL & " where  exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee with (NOLOCK)"
        SQL = SQL & " where ee.Centralizador = " & Funcoes.aspas(MySettingsIDCentralizador)
        SQL = SQL & " and ee.Identificacao = e.Identificacao"
        ' isnull turns a null GDFELight into 0, so rows with null are left out just like explicit
        ' zeros.
        SQL = SQL & " and isnull(ee.GDFELight,0) <> 0"
        SQL = SQL & ")"
        SQL = SQL & " order by nome"

        cmd.CommandText = SQL
        dtAdapter.SelectCommand = cmd
        dtAdapter.Fill(Tabela)

        If DB.State = ConnectionState.Open Then DB.Close()

    End Sub

    Public Sub PopulaGridEquipamentos(ByRef DataGridView1 As DataGridView)
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select NroFabricacao,"
            SQL = SQL & "CodigoLocal,"

            ' 'S' becomes the text 'false', and any other value, null included, becomes 'true'.
            ' The grid receives strings, not bits.
            SQL = SQL & "Ativo = case when Ativo = 'S' then 'false' else 'true' end,"

            SQL = SQL & "CodigoNacionalECF = isnull(CodigoNacionalECF,''),"
            SQL = SQL & "NroSerieMFD = isnull(NroSerieMFD,''),"
            SQL = SQL & "LacreExterno1 = isnull(LacreExterno1,''),"
            SQL = SQL & "LacreExterno2 = isnull(LacreExterno2,''),"
            SQL = SQL & "LacreExterno3 = isnull(LacreExterno3,''),"
            SQL = SQL & "LacreExterno4 = isnull(LacreExterno4,''),"
            ' A missing protection type defaults to '1', while the other text columns default to
            ' an empty string.
            SQL = SQL & "TipoProtecaoSB = isnull(TipoProtecaoSB,'1'),"
            SQL = SQL & "NroProtecaoSB = isnull(NroProtecaoSB,''),"

            ' Null MFD is read as 'N', so only a non-null value other than 'N' yields 'true'.
            SQL = SQL & "MFD = case when isnull(MFD,'N') = 'N' then 'false' else 'true' end,"

            SQL = SQL & "LacreMFD = isnull(LacreMFD,'')"

            SQL = SQL & " from RFDCaixaEntradaEquipamentos (nolock)"
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(Identificacao)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")

            ' The connection closes before binding because the grid only reads the filled DataSet.
            ' The Finally block repeats this check for the error paths.
            If DB.State = ConnectionState.Open Then DB.Close()

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex1 As OleDbException
            ' Database errors get a prefixed message, and anything else falls to the general
            ' handler. Neither handler rethrows, so callers never see the failure.
            MsgBox("Aviso do Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Public Sub PopulaGridTotalizadores(ByRef DataGridView2 As DataGridView)

        Try
            ' Clearing the columns first lets the grid rebuild them from this query instead of
            ' keeping the previous layout.
            DataGridView2.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select Totalizador, TotalizadorSPED,"
            SQL = SQL & "CFOP, CST, Aliquota,"

            SQL = SQL & "CSTPIS, AliqPIS,"

            SQL = SQL & "CSTCOFINS, AliqCOFINS"

            SQL = SQL & " from RFDCaixaEntradaTotalizadores (nolock)"
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(Identificacao)
            ' Totalizers belong to one equipment item, so both keys narrow the rows.
            SQL = SQL & " and   NroFabricacao = " & Funcoes.aspas(NroFabricacao)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")

            If DB.State = ConnectionState.Open Then DB.Close()

            DataGridView2.DataSource = DataSet
            DataGridView2.DataMember = "Tabela"

        Catch ex1 As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

End Class
