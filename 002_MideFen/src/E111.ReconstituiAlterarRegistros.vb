Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Math
Imports System.Object
Imports System.Data.OleDb

Partial Public Class E111

    ''' <summary>
    ''' Class-level DataSet; ReconstituiRegistroE111Geral declares its own local DataSet of the same
    ''' name, so that method never uses this field.
    ''' </summary>
    Dim DataSet As DataSet
    ''' <summary>
    ''' Adapter shared by the class; ReconstituiRegistroE111Geral points its SelectCommand at the
    ''' shared cmd before filling, so it must already be constructed when that method runs.
    ''' </summary>
    Dim dtAdapter As OleDbDataAdapter

    ''' <summary>
    ''' Adjustment total, kept as text; AlterarRegistroE111 passes it through Funcoes.SQLDecimal, so
    ''' the caller sets it before that call.
    ''' </summary>
    Public VL_AJ_APUR As String

    ''' <summary>
    ''' Read only by AlterarRegistroE111. ReconstituiRegistroE111 uses a local variable of the same
    ''' name, so this field is not filled there.
    ''' </summary>
    Public FundamentacaoLegalParaGIA As String
    Public VistoEletronico As String

#Region "REGISTRO E111 - OUTROS DÉBITOS/CRÉDITOS DO ICMS (CÓDIGO DE AJUSTE DA APURAÇÃO DO ICMS)"
    ''' <summary>
    ''' Rebuilds one E111 header for the current CaixaEntrada/ANO/MES from its E113 items in three
    ''' steps: delete the header, sum VL_AJ_ITEM for the same COD_AJ_APUR and OrigemTela, then
    ''' insert a new header only if the sum is positive. Deleting first keeps a second header for
    ''' the same key from being inserted. Any failure is rethrown as a plain Exception, and the
    ''' connection is closed in every case.
    ''' </summary>
    Public Function ReconstituiRegistroE111(ByVal CodigoAjuste As String, ByVal _COD_AJ_APUR As String, ByVal OrigemTela As String, ByVal _UF As String) As Boolean
        ReconstituiRegistroE111 = False
        Dim ValorApurado As String = ""
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Removes the existing header so the insert below starts from a clean key; if the sum
            ' turns out zero or negative, the header stays deleted.
            SQL = "DELETE E111"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(_COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Realiza Somatório dos Registros E113
            SQL = "SELECT VL_AJ_APUR=SUM(VL_AJ_ITEM) FROM E113 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(_COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            cmd.CommandText = SQL
            ' Without GROUP BY, SUM returns one row even when no items match. Its value is then
            ' NULL, ToString gives "", Val gives 0, and the result is formatted "0.00".
            RS = cmd.ExecuteReader
            If RS.Read Then
                ' Val only accepts "." as the decimal mark, so a comma is swapped first. For
                ' example "1234,5" becomes 1234.5 and is formatted as "1234.50", or "1234,50"
                ' where the regional decimal mark is a comma.
                ValorApurado = Format(Val(RS("VL_AJ_APUR").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            RS.Close()

            'Se tiver Somatório então Insere
            If Val(ValorApurado.Trim.Replace(",", ".")) > 0 Then
                Dim DESCR_COMPL_AJ As String = ""
                Dim FundamentacaoLegalParaGIA As String = ""
                'Complemento de Ajuste
                ComplementoPadrao(_COD_AJ_APUR, _COD_AJ_APUR, DESCR_COMPL_AJ, FundamentacaoLegalParaGIA, OrigemTela)
                ' Falls back to the instance's DESCR_COMPL_AJ when ComplementoPadrao leaves the
                ' local description blank.
                If DESCR_COMPL_AJ.Trim.Length = 0 Then DESCR_COMPL_AJ = Me.DESCR_COMPL_AJ

                SQL = "INSERT INTO E111("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_AJ_APUR,"
                SQL += "OrigemTela,"
                SQL += "DESCR_COMPL_AJ,"
                SQL += "FundamentacaoLegalParaGIA,"
                SQL += "VL_AJ_APUR"
                SQL += ") VALUES ("
                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += ANO & ","
                SQL += MES & ","
                SQL += Funcoes.aspas(_COD_AJ_APUR) & ","
                SQL += Val(OrigemTela) & ","
                SQL += Funcoes.aspas(DESCR_COMPL_AJ) & ","
                SQL += Funcoes.aspas(FundamentacaoLegalParaGIA) & ","
                SQL += Funcoes.SQLDecimal(ValorApurado)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If
            ReconstituiRegistroE111 = True
        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Re-totals every existing E111 header of the current CaixaEntrada/ANO/MES from its E113
    ''' items. A positive sum updates VL_AJ_APUR; anything else deletes the header. Errors are shown
    ''' in a message box and the method returns False, with no rethrow.
    ''' </summary>
    Public Function ReconstituiRegistroE111Geral() As Boolean
        ReconstituiRegistroE111Geral = False
        Dim ValorApurado As String = ""
        Dim OrigemTela As String = ""
        Dim COD_AJ_APUR As String = ""
        Dim DataSet As New DataSet
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            'Seleciona Registros Pai
            SQL = "select OrigemTela, COD_AJ_APUR, DESCR_COMPL_AJ"
            SQL += " from E111 with (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & ANO
            SQL += " AND MES=" & MES
            ' Headers whose OrigemTela falls in the listed values or ranges are not selected, so
            ' this pass leaves their values untouched.
            SQL += " AND NOT ((OrigemTela >= '200' and OrigemTela <= '250') or OrigemTela = '14' or OrigemTela = '29' or OrigemTela = '30' or OrigemTela = '31' or OrigemTela = '35' or OrigemTela = '51' or OrigemTela = '55' or OrigemTela = '56' or OrigemTela = '57' or OrigemTela >= '60' or OrigemTela = '18' or OrigemTela = '58' or OrigemTela = '59')"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Loads all headers into memory first, so the later UPDATE and DELETE statements on
            ' the same connection run while no reader on E111 is open.
            dtAdapter.Fill(DataSet, "Tabela")

            For Reg As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                ' OrigemTela and COD_AJ_APUR from the current row form the key used by the sum,
                ' the update and the delete below.
                OrigemTela = DataSet.Tables(0).Rows(Reg).Item("OrigemTela").ToString.Trim
                COD_AJ_APUR = DataSet.Tables(0).Rows(Reg).Item("COD_AJ_APUR").ToString.Trim

                'Realiza Somatório dos Registros E113
                SQL = "SELECT VL_AJ_APUR=SUM(VL_AJ_ITEM) FROM E113 (nolock)"
                SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += " AND ANO=" & ANO
                SQL += " AND MES=" & MES
                SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
                SQL += " AND OrigemTela=" & Val(OrigemTela)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    ' ValorApurado is assigned here on each pass; because SUM always returns a
                    ' row, it reflects the current header and not the previous one.
                    ValorApurado = Format(Val(RS("VL_AJ_APUR").ToString.Trim.Replace(",", ".")), "#0.00")
                End If
                RS.Close()

                'Se tiver Somatório então Atualiza
                If Val(ValorApurado.Trim.Replace(",", ".")) > 0 Then
                    SQL = " UPDATE E111"
                    SQL += " SET VL_AJ_APUR = " & Funcoes.SQLDecimal(ValorApurado)
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL += " AND ANO=" & ANO
                    SQL += " AND MES=" & MES
                    SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
                    SQL += " AND OrigemTela=" & Val(OrigemTela)
                Else 'Se não então Exclui
                    SQL = "DELETE E111"
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL += " AND ANO=" & ANO
                    SQL += " AND MES=" & MES
                    SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
                    SQL += " AND OrigemTela=" & Val(OrigemTela)
                End If
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            ReconstituiRegistroE111Geral = True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, 16, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, 16, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites one E111 header with the instance fields, matching on CaixaEntrada, ANO, MES,
    ''' COD_AJ_APUR and OrigemTela. COD_AJ_APUR appears both in SET and in WHERE with the same
    ''' value, so the adjustment code itself is not changed by this statement.
    ''' </summary>
    Public Function AlterarRegistroE111(ByVal OrigemTela As String, ByVal UF As String) As Boolean
        AlterarRegistroE111 = False

        'Complemento de Ajuste
        Dim DESCR_COMPL_AJ As String = ""
        ' The description is resolved before the connection is opened; an empty result falls back
        ' to the instance's DESCR_COMPL_AJ on the next line.
        ComplementoPadrao(COD_AJ_APUR, COD_AJ_APUR, DESCR_COMPL_AJ, "", OrigemTela)
        If DESCR_COMPL_AJ.Trim.Length = 0 Then DESCR_COMPL_AJ = Me.DESCR_COMPL_AJ

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            'Atualizando Registro Pai
            SQL = "UPDATE E111"
            SQL += " SET"
            SQL += " COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR) & ","
            SQL += " DESCR_COMPL_AJ=" & Funcoes.aspas(DESCR_COMPL_AJ) & ","
            SQL += " VL_AJ_APUR=" & Funcoes.SQLDecimal(VL_AJ_APUR) & ","
            SQL += " FundamentacaoLegalParaGIA = " & Funcoes.aspas(FundamentacaoLegalParaGIA) & ","
            SQL += " VistoEletronico = " & Funcoes.aspas(VistoEletronico)
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, 16, "MENSAGEM DE ERRO")
            ' Returns early so the True assignment after the Try block is skipped, while Finally
            ' still closes the connection.
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, 16, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        AlterarRegistroE111 = True
    End Function
#End Region

#Region "REGISTRO E112 - INFORMAÇÕES ADICIONAIS DOS AJUSTES"
    ''' <summary>
    ''' Updates one E112 detail row of an adjustment. NUM_DA is both set and matched with the same
    ''' value, so it identifies the row and cannot be changed here. OrigemTela is untyped and goes
    ''' through Val.
    ''' </summary>
    Public Function AlterarRegistroE112(ByVal OrigemTela) As Boolean
        AlterarRegistroE112 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "UPDATE E112"
            SQL += " SET"
            SQL += " NUM_DA=" & Funcoes.aspas(NUM_DA) & ","
            SQL += " NUM_PROC=" & Funcoes.aspas(NUM_PROC) & ","
            SQL += " IND_PROC=" & Funcoes.aspas(IND_PROC) & ","
            SQL += " PROCESSO=" & Funcoes.aspas(PROCESSO) & ","
            SQL += " TXT_COMPL=" & Funcoes.aspas(TXT_COMPL)
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            SQL += " AND NUM_DA=" & Funcoes.aspas(NUM_DA)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, 16, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, 16, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        AlterarRegistroE112 = True
    End Function
#End Region

#Region "REGISTRO E113 - INFORMAÇÕES ADICIONAIS DOS AJUSTES"
    ''' <summary>
    ''' Updates one E113 item matched on the full key plus NUM_ITEM. The key columns are also
    ''' written with the values they are matched on, so in practice only CHV_DOC, DT_DOC, COD_ITEM
    ''' and VL_AJ_ITEM change. Errors are rethrown, with a prefix added for database errors.
    ''' </summary>
    Public Function AlterarRegistroE113(ByVal OrigemTela As String) As Boolean
        AlterarRegistroE113 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            'Atualizando Registro Filho
            SQL = "UPDATE E113"
            SQL += " SET"
            SQL += " COD_PART=" & Funcoes.aspas(COD_PART) & ","
            SQL += " COD_MOD=" & Funcoes.aspas(COD_MOD) & ","
            SQL += " SER=" & Funcoes.aspas(SER) & ","
            SQL += " SUB=" & Funcoes.aspas(oSUB) & ","
            SQL += " NUM_DOC=" & Funcoes.aspas(NUM_DOC) & ","
            SQL += " CHV_DOC=" & Funcoes.aspas(CHV_DOC) & ","
            ' CDate parses DT_DOC and Format writes it as year/month/day; a value CDate cannot
            ' parse raises an exception, which is caught and rethrown below.
            SQL += " DT_DOC=" & Funcoes.aspas(Format(CDate(DT_DOC), "yyyy/MM/dd")) & ","
            SQL += " COD_ITEM=" & Funcoes.aspas(COD_ITEM) & ","
            SQL += " VL_AJ_ITEM=" & Funcoes.SQLDecimal(VL_AJ_ITEM)
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_AJ_APUR=" & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
            SQL += " AND COD_MOD=" & Funcoes.aspas(COD_MOD)
            SQL += " AND SER=" & Funcoes.aspas(SER)
            SQL += " AND SUB=" & Funcoes.aspas(oSUB)
            SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            SQL += " AND NUM_ITEM=" & Funcoes.aspas(NUM_ITEM)
            cmd.CommandText = SQL
            ' The header total is not recalculated here; a caller must run one of the Reconstitui
            ' methods afterwards to bring E111.VL_AJ_APUR in line with the items.
            cmd.ExecuteNonQuery()
            AlterarRegistroE113 = True
        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: Alteração Não Efetuada - " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
#End Region

#Region "REGISTRO E115 - INFORMAÇÕES ADICIONAIS DOS AJUSTES"
    ''' <summary>
    ''' Updates the E115 row matched by CaixaEntrada, ANO, MES and COD_INF_ADIC only, with no
    ''' OrigemTela or adjustment code. It returns False after showing a message box on any error.
    ''' </summary>
    Public Function AlterarRegistroE115() As Boolean
        AlterarRegistroE115 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "UPDATE E115"
            SQL += " SET"
            SQL += " COD_INF_ADIC=" & Funcoes.aspas(COD_INF_ADIC) & ","
            SQL += " VL_INF_ADIC=" & Funcoes.SQLDecimal(VL_INF_ADIC) & ","
            SQL += " DESCR_COMPL_AJ=" & Funcoes.aspas(DESCR_COMPL_AJ)
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and ANO=" & ANO
            SQL += " AND MES=" & MES
            SQL += " AND COD_INF_ADIC=" & Funcoes.aspas(COD_INF_ADIC)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, 16, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, 16, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        AlterarRegistroE115 = True
    End Function
#End Region

End Class
