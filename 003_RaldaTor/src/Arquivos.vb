Imports System.Data.OleDb

''' <summary>
''' One ECF file (Identificacao, Modelo, NroFabricacao, DataMovimento, DataMovimentoAte,
''' SeqRecepcao) for the ECF audit screens, and one row of RFDClassificacaoPISCOFINS for the
''' PIS/COFINS accounting screen. Each method opens its own connection on ConnectionStringDB.
''' </summary>
Public Class Arquivos

    Public Identificacao As String = "", Modelo As String = "", NroFabricacao As String = ""
    Public DataMovimento As String = "", DataMovimentoAte As String = "", SeqRecepcao As String = ""

    Public CaixaEntrada As String = "", Codigo As String = "", Descricao As String = ""
    Public TipoCodigo As String = "", TipoImposto As String = "", Aliquota As Decimal = 0
    Public ContaContabilDebito As String = "", ContaContabilCredito As String = ""
    Public CodigoHistoricoPadrao As String = "", ComplementoHistoricoPadrao As String = ""

    ''' <summary>
    ''' Text of the failure reported by the operations whose table or procedure no code names.
    ''' </summary>
    Private Const SemOrigem As String = "Operação Não Disponível: Nenhuma Tabela/Procedimento Definido Para "

    ''' <summary>
    ''' Runs PrRFDAuditoriaECF ("P" processes, "L" lists the saved audit) and returns its first
    ''' result, or Nothing when it returns none. Errors go to the caller.
    ''' </summary>
    Private Function ExecutarAuditoria(ByVal WorkStation As String, ByVal Funcao As String, ByVal Ano As String, ByVal Mes As String, ByVal Dia As String, ByVal ECF As String, ByVal Seq As String, ByVal TSPED As String) As DataTable
        Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
        Dim cmd As New OleDbCommand, DataSet As New DataSet
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            cmd.CommandText = "exec PrRFDAuditoriaECF @Estacao = ?, @Funcao = ?, @Identificacao = ?, @Ano = ?, @Mes = ?, @Usuario = ?, @Refresh = ?, @Dia = ?, @NroFabricacao = ?, @SeqRecepcao = ?, @TSPED = ?"
            cmd.Parameters.AddWithValue("@Estacao", WorkStation)
            cmd.Parameters.AddWithValue("@Funcao", Funcao)
            cmd.Parameters.AddWithValue("@Identificacao", Identificacao)
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@Usuario", My.Settings.UsuarioLogin)
            cmd.Parameters.AddWithValue("@Refresh", "S")
            cmd.Parameters.AddWithValue("@Dia", Dia)
            cmd.Parameters.AddWithValue("@NroFabricacao", ECF)
            cmd.Parameters.AddWithValue("@SeqRecepcao", Seq)
            cmd.Parameters.AddWithValue("@TSPED", TSPED)
            Dim dtAdapter As New OleDbDataAdapter(cmd)
            dtAdapter.Fill(DataSet)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        If DataSet.Tables.Count = 0 Then Return Nothing
        Return DataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Fills the grid with the audit rows and cmbErros with "&lt;todos erros/alertas&gt;" and one
    ''' item per code found in LogAuditoria. A chained run (Encadeado) only re-audits and leaves
    ''' the grid alone, because its caller is still walking the grid's selected rows. Errors go
    ''' to the caller, which shows their message.
    ''' </summary>
    Public Function ProcessarAuditoria(ByVal Grid As DataGridView, ByVal cmbErros As ComboBox, ByVal WorkStation As String, ByVal Ano As String, ByVal Mes As String, ByVal Dia As String, ByVal Funcao As String, ByVal ECF As String, ByVal Seq As String, ByVal TSPED As String, ByVal Encadeado As Boolean) As Boolean
        Dim Tabela As DataTable = ExecutarAuditoria(WorkStation, Funcao, Ano, Mes, Dia, ECF, Seq, TSPED)
        If Encadeado Or Tabela Is Nothing Then Return True
        Grid.DataSource = Tabela
        cmbErros.Items.Clear()
        cmbErros.Items.Add("<todos erros/alertas>")
        For Each Row As DataRow In Tabela.Rows
            For Each Erro As String In Row("LogAuditoria").ToString.Split("|")
                If Erro.Trim.Length <> 0 AndAlso Not cmbErros.Items.Contains(RetornaDescricaoErrosAlertasECF(Erro.Trim)) Then
                    cmbErros.Items.Add(RetornaDescricaoErrosAlertasECF(Erro.Trim))
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' The amount of an audit alert, from the saved audit ("L") of the file in the key
    ''' WorkStation+Identificacao+DataMovimento+NroFabricacao+SeqRecepcao+code: the E14xE15
    ''' difference (DIFERENCA). "" when the file isn't listed or on error.
    ''' </summary>
    Public Function BuscarErrosAuditoria(ByVal PKAuditoria As String) As String
        Try
            Dim Campos() As String = PKAuditoria.Split("+")
            Dim Data As Date = CDate(Campos(2))
            Identificacao = Campos(1)
            Dim Tabela As DataTable = ExecutarAuditoria(Campos(0), "L", Format(Data, "yyyy"), Format(Data, "MM"), Format(Data, "dd"), Campos(3), Campos(4), "")
            If Tabela Is Nothing Then Return ""
            For Each Row As DataRow In Tabela.Rows
                If Row("NroFabricacao").ToString.Trim = Campos(3) And Row("SeqRecepcao").ToString.Trim = Campos(4) Then
                    Return Row("DIFERENCA").ToString
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Only the descriptions the screens themselves give; any other code comes back as it is.
    ''' </summary>
    Public Function RetornaDescricaoErrosAlertasECF(ByVal Codigo As String) As String
        Select Case Codigo.Trim
            Case "05"
                Return "05 - Diferença Entre E14 e E15"
            Case "08"
                Return "08 - PLU com totalizadores diferentes entre si"
            Case Else
                Return Codigo
        End Select
    End Function

    ''' <summary>
    ''' The file's text as stored in RFDRegistros, one record a line in SeqRegistro order.
    ''' </summary>
    Public Function LerConteudoArquivo(ByRef Conteudo As String) As Boolean
        Try
            Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
            Dim cmd As New OleDbCommand, RS As OleDbDataReader
            Try
                DB.Open()
                cmd.Connection = DB
                cmd.CommandText = "select Registro from RFDRegistros (nolock) where identificacao = ? and Modelo = ? and NroFabricacao = ? and DataMovimento = ? and DataMovimentoAte = ? and SeqRecepcao = ? order by SeqRegistro"
                cmd.Parameters.AddWithValue("identificacao", Identificacao)
                cmd.Parameters.AddWithValue("Modelo", Modelo)
                cmd.Parameters.AddWithValue("NroFabricacao", NroFabricacao)
                cmd.Parameters.AddWithValue("DataMovimento", Format(CDate(DataMovimento), "yyyy/MM/dd"))
                cmd.Parameters.AddWithValue("DataMovimentoAte", Format(CDate(DataMovimentoAte), "yyyy/MM/dd"))
                cmd.Parameters.AddWithValue("SeqRecepcao", SeqRecepcao)
                RS = cmd.ExecuteReader
                Conteudo = ""
                Do While RS.Read
                    Conteudo &= RS("Registro").ToString & vbNewLine
                Loop
                RS.Close()
            Finally
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        End Try
        Return True
    End Function

    ' No code names the table or procedure that saves the audit: this reports the failure.
    Public Function SalvarAuditoria(ByVal WorkStation As String, ByVal Ano As String, ByVal Mes As String) As Boolean
        MsgBox(SemOrigem & "SalvarAuditoria", MsgBoxStyle.Critical, "MENSAGEM")
        Return False
    End Function

    ''' <summary>
    ''' Marks the audit error as assumed correct for SPED on the ECF file (Identificacao,
    ''' DataMovimento, NroFabricacao, SeqRecepcao) by adding "(code)" to its LogAuditoriaJust, the
    ''' column the SPED listing reads for "(11"; a code already there is not added again. False
    ''' after the error message.
    ''' </summary>
    Public Function AssumirErro(ByVal WorkStation As String, ByVal Ano As String, ByVal Mes As String, ByVal Dia As String, ByVal Erro As String) As Boolean
        Try
            Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
            Dim cmd As New OleDbCommand
            Try
                DB.Open()
                cmd.Connection = DB
                cmd.CommandText = "update RFDArquivos set LogAuditoriaJust = isnull(LogAuditoriaJust, '') + ? where Identificacao = ? and modelo = 'ECF' and NroFabricacao = ? and DataMovimento = ? and SeqRecepcao = ? and charindex(?, isnull(LogAuditoriaJust, '')) = 0"
                For Each Valor As Object In New Object() {"(" & Erro & ")", Identificacao, NroFabricacao, Format(CDate(DataMovimento), "yyyy/MM/dd"), SeqRecepcao, "(" & Erro}
                    cmd.Parameters.AddWithValue("?", Valor)
                Next
                cmd.ExecuteNonQuery()
            Finally
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Puts the lines of Linha ("|"-separated) in RFDRegistros as the file's records of type
    ''' Registro (E02, E12 or E13) in place of the old ones: right after the records of the types
    ''' before it, with the later records moved to follow them, so SeqRegistro keeps the file's
    ''' order. Errors go to the caller.
    ''' </summary>
    Public Sub SalvarE021213(ByVal Linha As String, ByVal Registro As String, ByVal WorkStation As String, ByVal Usuario As String)
        Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
        Dim cmd As New OleDbCommand
        Dim Chave As String = " from RFDRegistros where identificacao = ? and Modelo = ? and NroFabricacao = ? and DataMovimento = ? and DataMovimentoAte = ? and SeqRecepcao = ? and substring(Registro, 1, 3) "
        Dim Linhas() As String = Linha.Split("|")
        Try
            DB.Open()
            cmd.Connection = DB
            Dim Antes As Integer = CInt(Executar(cmd, "select isnull(max(SeqRegistro), 0)" & Chave & "< ?", Nothing, Registro))
            Executar(cmd, "delete" & Chave & "= ?", Nothing, Registro)
            Dim Depois As Object = Executar(cmd, "select min(SeqRegistro)" & Chave & "> ?", Nothing, Registro)
            If Not IsDBNull(Depois) Then
                Executar(cmd, "update RFDRegistros set SeqRegistro = SeqRegistro + ?" & Chave & "> ?", Antes + Linhas.Length + 1 - CInt(Depois), Registro)
            End If
            For i As Integer = 0 To Linhas.Length - 1
                Executar(cmd, "insert into RFDRegistros (identificacao, Modelo, NroFabricacao, DataMovimento, DataMovimentoAte, SeqRecepcao, SeqRegistro, Registro) values (?, ?, ?, ?, ?, ?, ?, ?)", Nothing, Antes + i + 1, Linhas(i))
            Next
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs SQL with Primeiro (unless Nothing), the file's key and the values in Resto as its
    ''' parameters, in that order, and returns its first value.
    ''' </summary>
    Private Function Executar(ByVal cmd As OleDbCommand, ByVal SQL As String, ByVal Primeiro As Object, ByVal ParamArray Resto() As Object) As Object
        cmd.CommandText = SQL
        cmd.Parameters.Clear()
        If Primeiro IsNot Nothing Then cmd.Parameters.AddWithValue("?", Primeiro)
        For Each Valor As Object In New Object() {Identificacao, Modelo, NroFabricacao, Format(CDate(DataMovimento), "yyyy/MM/dd"), Format(CDate(DataMovimentoAte), "yyyy/MM/dd"), SeqRecepcao}
            cmd.Parameters.AddWithValue("?", Valor)
        Next
        For Each Valor As Object In Resto
            cmd.Parameters.AddWithValue("?", Valor)
        Next
        Return cmd.ExecuteScalar
    End Function

    ' No code names the table or procedure that holds an ECF's maintenance, reserve or no-movement
    ' day status: this reports the failure.
    Public Function ManutencaoECF(ByVal Status As String) As Boolean
        MsgBox(SemOrigem & "ManutencaoECF", MsgBoxStyle.Critical, "MENSAGEM")
        Return False
    End Function

    ''' <summary>
    ''' Binds the grid to the rows of RFDClassificacaoPISCOFINS for the branch, tax and code type.
    ''' </summary>
    Public Function PopularGridPISCOFINS(ByVal Grid As DataGridView, ByVal CaixaEntrada As String, ByVal TipoImposto As String, ByVal TipoCodigo As String) As Boolean
        Try
            Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
            Dim cmd As New OleDbCommand, DataSet As New DataSet
            cmd.Connection = DB
            cmd.CommandText = "select CaixaEntrada, Codigo, Descricao, TipoCodigo, TipoImposto, Aliquota, ContaContabilDebito, ContaContabilCredito, Historico, ComplementoHistoricoPadrao from RFDClassificacaoPISCOFINS (nolock) where CaixaEntrada = ? and TipoImposto = ? and TipoCodigo = ? order by Codigo"
            cmd.Parameters.AddWithValue("CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("TipoImposto", TipoImposto)
            cmd.Parameters.AddWithValue("TipoCodigo", TipoCodigo)
            Dim dtAdapter As New OleDbDataAdapter(cmd)
            dtAdapter.Fill(DataSet, "RFDClassificacaoPISCOFINS")
            Grid.DataSource = DataSet
            Grid.DataMember = "RFDClassificacaoPISCOFINS"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Excluir "N" saves the row (deletes the row with the same key, then inserts it), "S"
    ''' deletes it. The key is CaixaEntrada, Codigo, TipoCodigo, TipoImposto and Aliquota. Errors go
    ''' to the caller.
    ''' </summary>
    Public Function salvarPISCOFINS(ByVal Excluir As String) As Boolean
        Dim DB As New OleDbConnection(My.Settings.ConnectionStringDB)
        Dim cmd As New OleDbCommand
        Try
            DB.Open()
            cmd.Connection = DB
            cmd.CommandText = "Delete RFDClassificacaoPISCOFINS Where codigo = ? and TipoCodigo = ? and TipoImposto = ? and Aliquota = ? and CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("?", Codigo)
            cmd.Parameters.AddWithValue("?", TipoCodigo)
            cmd.Parameters.AddWithValue("?", TipoImposto)
            cmd.Parameters.AddWithValue("?", Aliquota)
            cmd.Parameters.AddWithValue("?", CaixaEntrada)
            cmd.ExecuteNonQuery()
            If Excluir = "N" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "Insert Into RFDClassificacaoPISCOFINS (CaixaEntrada,Codigo,Descricao,TipoCodigo,TipoImposto,Aliquota,ContaContabilDebito,ContaContabilCredito,Historico,ComplementoHistoricoPadrao) Values (?,?,?,?,?,?,?,?,?,?)"
                For Each Valor As Object In New Object() {CaixaEntrada, Codigo, Descricao, TipoCodigo, TipoImposto, Aliquota, ContaContabilDebito, ContaContabilCredito, CodigoHistoricoPadrao, ComplementoHistoricoPadrao}
                    cmd.Parameters.AddWithValue("?", Valor)
                Next
                cmd.ExecuteNonQuery()
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The screen reads, seeds and copies its service rows in RFDClassificacaoPISCOFINS too.
    ''' </summary>
    Public Function SalvarContaServicos(ByVal Excluir As String) As Boolean
        Return salvarPISCOFINS(Excluir)
    End Function

End Class
