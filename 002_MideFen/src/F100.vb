' Reads and writes rows of the F100 table for one CaixaEntrada over a single OleDb connection, and
' builds combo box lists, a grid and a freight/insurance/other-expenses report from the same data.
' The constructor chooses the connection string. Each method then clears the shared command's
' parameters, builds SQL with positional "?" placeholders, opens the connection if it is closed,
' runs the command, shows any error in a MsgBox, and closes the connection in Finally. The public
' string fields act as a record buffer. Callers fill the key fields before selecting, updating,
' deleting or flagging a row, and SelectRegistroF100 overwrites them with the row it finds.
' Boolean functions return True on success and the default False when an exception was caught.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class F100

    ''' <summary>
    ''' Only SQLDecimal is used from this helper, and its result is pasted straight into the SQL
    ''' text rather than bound as a parameter.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Private DB As New OleDbConnection
    ''' <summary>
    ''' One command object is shared by every method, and each method clears its parameters before
    ''' building new SQL, so calls on the same instance must not overlap.
    ''' </summary>
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    ''' <summary>
    ''' Shared by PopulaGridF100 (table "Tabela") and the report method (tables "Table" and
    ''' "Table1"). A grid or DataTable reference taken from it sees later refills of the same table.
    ''' </summary>
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String
    ''' <summary>
    ''' Only one of these two strings ends up on DB. The SPED string wins when it is not blank after
    ''' trimming.
    ''' </summary>
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Every query filters on this value. On insert, its first eight characters are also stored as
    ''' CaixaEntradaMatriz.
    ''' </summary>
    Private CaixaEntrada As String = ""
    ''' <summary>
    ''' The buffer fields are all strings and are converted only when a query is built. A
    ''' non-numeric ANO or MES fails CInt and an unparseable DT_OPER fails CDate; the method's Catch
    ''' shows the error and a Boolean method returns False.
    ''' </summary>
    Public REG As String = ""
    Public IND_OPER As String = ""
    Public COD_PART As String = ""
    Public COD_ITEM As String = ""
    Public DT_OPER As String = ""
    Public VL_OPER As String = ""
    Public CST_PIS As String = ""
    Public VL_BC_PIS As String = ""
    Public ALIQ_PIS As String = ""
    Public VL_PIS As String = ""
    Public CST_COFINS As String = ""
    Public VL_BC_COFINS As String = ""
    Public ALIQ_COFINS As String = ""
    Public VL_COFINS As String = ""
    Public NAT_BC_CRED As String = ""
    Public IND_ORIG_CRED As String = ""
    Public COD_CTA As String = ""
    Public COD_CCUS As String = ""
    Public DESC_DOC_OPER As String = ""
    Public CodContribuicao As String = ""
    Public NatRecPIS As String = ""
    Public NatRecCOFINS As String = ""
    Public CodCred As String = ""
    Public MES As String = ""
    Public ANO As String = ""
    ''' <summary>
    ''' RAZAOSOCIAL through BAIRRO are written to the PART_ columns by IncluirRegistroF100.
    ''' RAZAOSOCIAL is also overwritten by SelectRegistroF100 with the Nome column of the joined
    ''' table.
    ''' </summary>
    Public RAZAOSOCIAL As String = ""
    Public ENDERECO As String = ""
    Public NUMERO As String = ""
    Public CODMUNICIPIO As String = ""
    Public CODPAIS As String = ""
    Public IE As String = ""
    Public CODSUFRAMA As String = ""
    Public COMPLEMENTO As String = ""
    Public UF As String = ""
    Public BAIRRO As String = ""


    ''' <summary>
    ''' The connection string is set here once, and the command is bound to DB. Later methods only
    ''' open and close the connection; they never change the string.
    ''' </summary>
    Public Sub New(_ConnectionStringMYGASGER As String, _ConnectionStringCENTRALIZADOR As String, _ConnectionStringSPED As String, _CaixaEntrada As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        If ConnectionStringSPED.Trim.Length > 0 Then
            DB.ConnectionString = ConnectionStringSPED
        End If
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Adds one positional parameter and returns the placeholder to splice into the SQL. OleDb
    ''' binds "?" by position, not name, so Parametro must be called in the same left-to-right order
    ''' the placeholders appear in the text, after cmd.Parameters.Clear. A Nothing value is bound as
    ''' an empty string.
    ''' </summary>
    Private Function Parametro(valor As String) As String
        cmd.Parameters.AddWithValue("?", If(valor, String.Empty))
        Return "?"
    End Function

    ''' <summary>
    ''' Fills cmbDesc with the distinct non-empty descriptions used for the given account in the
    ''' month before Mes/Ano. Mes "5" queries month 4 of the same year. Mes "1" wraps to month 12 of
    ''' Ano minus one. Mes and Ano are Strings converted implicitly in the comparison and
    ''' arithmetic, so a non-numeric value throws and is shown by the generic handler.
    ''' </summary>
    Public Sub BuscaUltimaCOD_CTADescricao(COD_CTA As String, cmbDesc As ComboBox, Mes As String, Ano As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            If Mes = 1 Then
                Mes = 12
                Ano = Ano - 1
            Else
                Mes = Mes - 1
            End If
            cmd.Parameters.Clear()
            SQL = "select distinct DESC_DOC_OPER from F100 with (nolock)"
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL += " and COD_CTA = " & Parametro(COD_CTA)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and LEN(DESC_DOC_OPER) <> 0 "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' The combo is cleared only after the query has run, so on a database error it keeps
            ' its previous items. The leading blank item lets the user pick no description.
            cmbDesc.Items.Clear()
            cmbDesc.Items.Add("")
            Do While RS.Read
                cmbDesc.Items.Add(RS("DESC_DOC_OPER"))
            Loop
        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo with distinct non-empty accounts already used by this CaixaEntrada. When
    ''' IND_OPER is "0", the accounts are filtered by NAT_BC_CRED; for any other IND_OPER, they are
    ''' filtered by IND_OPER itself and NAT_BC_CRED is ignored.
    ''' </summary>
    Public Sub BuscaUltimaCOD_CTA(NAT_BC_CRED As String, ByRef COD_CTA As ComboBox, IND_OPER As String)

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "select distinct COD_CTA "
            SQL += "from F100 with (nolock) "
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            If IND_OPER = "0" Then
                SQL += " and NAT_BC_CRED = " & Parametro(NAT_BC_CRED)
            Else
                SQL += " and IND_OPER = " & Parametro(IND_OPER)
            End If
            SQL += " and  LEN(COD_CTA) <> 0"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            COD_CTA.Items.Clear()
            COD_CTA.Items.Add("")
            Do While RS.Read
                COD_CTA.Items.Add(RS("COD_CTA"))
            Loop

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Looks up a row by the ten key columns plus ALIQ_PIS and ALIQ_COFINS, and copies the first
    ''' match into the buffer fields. It returns True whether or not a row matched. When nothing
    ''' matches, the fields keep the values the caller set, so the result alone does not tell the
    ''' caller that the row was found.
    ''' </summary>
    Public Function SelectRegistroF100() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = "SELECT f.*, c.Nome "
            SQL += " FROM F100 f (nolock)"
            ' With an inner join, rows whose CaixaEntrada has no entry in TORROREXCaixaEntrada are
            ' not found.
            SQL += " INNER JOIN TORROREXCaixaEntrada c ON ( f.CaixaEntrada = c.Identificacao )"
            ' The Parametro call for CaixaEntrada must stay first, because it is the first "?" in
            ' the text. ANO and MES are inlined as integers and add no placeholder.
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)

            SQL += " AND f.ANO=" & CInt(ANO)
            SQL += " AND f.MES=" & CInt(MES)
            SQL += " AND f.IND_OPER=" & Parametro(IND_OPER)
            SQL += " AND f.COD_PART=" & Parametro(COD_PART)
            SQL += " AND f.COD_ITEM=" & Parametro(COD_ITEM)
            ' DT_OPER is parsed with CDate under the current culture and then sent as a yyyy/MM/dd
            ' string, leaving the database to convert it back to a date for the comparison.
            SQL += " AND f.DT_OPER=" & Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd"))
            SQL += " AND f.CST_PIS=" & Parametro(CST_PIS)
            SQL += " AND f.CST_COFINS=" & Parametro(CST_COFINS)
            SQL += " AND f.NAT_BC_CRED=" & Parametro(NAT_BC_CRED)
            SQL += " AND f.COD_CTA=" & Parametro(COD_CTA)
            SQL += " AND f.ALIQ_PIS=" & Funcoes.SQLDecimal(ALIQ_PIS)
            SQL += " AND f.ALIQ_COFINS=" & Funcoes.SQLDecimal(ALIQ_COFINS)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            If RS.Read Then

                ' DT_OPER is replaced by the database value's ToString. The next call parses it
                ' again with CDate, so that text must stay readable in the same culture.
                IND_OPER = RS("IND_OPER").ToString.Trim
                COD_PART = RS("COD_PART").ToString.Trim
                COD_ITEM = RS("COD_ITEM").ToString.Trim
                DT_OPER = RS("DT_OPER").ToString.Trim
                VL_OPER = RS("VL_OPER").ToString.Trim
                CST_PIS = RS("CST_PIS").ToString.Trim
                VL_BC_PIS = RS("VL_BC_PIS").ToString.Trim
                ALIQ_PIS = RS("ALIQ_PIS").ToString.Trim
                VL_PIS = RS("VL_PIS").ToString.Trim
                CST_COFINS = RS("CST_COFINS").ToString.Trim
                VL_BC_COFINS = RS("VL_BC_COFINS").ToString.Trim
                ALIQ_COFINS = RS("ALIQ_COFINS").ToString.Trim
                VL_COFINS = RS("VL_COFINS").ToString.Trim
                NAT_BC_CRED = RS("NAT_BC_CRED").ToString.Trim
                IND_ORIG_CRED = RS("IND_ORIG_CRED").ToString.Trim
                COD_CTA = RS("COD_CTA").ToString.Trim
                COD_CCUS = RS("COD_CCUS").ToString.Trim
                DESC_DOC_OPER = RS("DESC_DOC_OPER").ToString.Trim
                CodContribuicao = RS("CodContribuicao").ToString.Trim
                NatRecPIS = RS("NatRecPIS").ToString.Trim
                NatRecCOFINS = RS("NatRecCOFINS").ToString.Trim
                CodCred = RS("CodCred").ToString.Trim
                MES = RS("MES").ToString.Trim
                ANO = RS("ANO").ToString.Trim
                RAZAOSOCIAL = RS("Nome").ToString.Trim

            End If
            ' The reader and connection are closed here on the success path. Finally repeats both
            ' closes behind state checks, so an exception before this point still releases them.
            RS.Close()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts one F100 row from the buffer fields plus CaixaEntrada. The column list, the VALUES
    ''' list and the order of Parametro calls must stay aligned one-to-one; adding a column means
    ''' adding it in both places at the same position.
    ''' </summary>
    Public Function IncluirRegistroF100(TSPED As String, PRD As String) As Boolean

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = "INSERT INTO F100("
            SQL += "CaixaEntrada,"
            SQL += "CaixaEntradaMatriz,"
            SQL += "PART_NOME,"
            SQL += "PART_ENDERECO,"
            SQL += "PART_NUM,"
            SQL += "PART_BAIRRO,"
            SQL += "PART_COD_MUN,"
            SQL += "PART_COD_PAIS,"
            SQL += "PART_IE,"
            SQL += "PART_SUFRAMA,"
            SQL += "PART_COMPL,"
            SQL += "PART_UF,"
            SQL += "ANO,"
            SQL += "MES,"
            SQL += "IND_OPER,"
            SQL += "COD_PART,"
            SQL += "COD_ITEM,"
            SQL += "DT_OPER,"
            SQL += "VL_OPER,"
            SQL += "CST_PIS,"
            SQL += "VL_BC_PIS,"
            SQL += "ALIQ_PIS,"
            SQL += "VL_PIS,"
            SQL += "CST_COFINS,"
            SQL += "VL_BC_COFINS,"
            SQL += "ALIQ_COFINS,"
            SQL += "VL_COFINS,"
            SQL += "NAT_BC_CRED,"
            SQL += "IND_ORIG_CRED,"
            SQL += "COD_CTA,"
            SQL += "COD_CCUS,"
            SQL += "DESC_DOC_OPER,"
            SQL += "CodContribuicao,"
            SQL += "NatRecPIS,"
            SQL += "NatRecCOFINS,"
            SQL += "CodCred"
            SQL += ") VALUES ("

            SQL += Parametro(CaixaEntrada) & ","
            ' Left returns the whole string when CaixaEntrada is shorter than eight characters.
            SQL += Parametro(Left(CaixaEntrada, 8)) & ","
            SQL += Parametro(RAZAOSOCIAL) & ","
            SQL += Parametro(ENDERECO) & ","
            SQL += Parametro(NUMERO) & ","
            SQL += Parametro(BAIRRO) & ","
            SQL += Parametro(CODMUNICIPIO) & ","
            SQL += Parametro(CODPAIS) & ","
            SQL += Parametro(IE) & ","
            SQL += Parametro(CODSUFRAMA) & ","
            SQL += Parametro(COMPLEMENTO) & ","
            SQL += Parametro(UF) & ","
            ' ANO and MES go in as literal integers, so they add no "?" and do not shift the
            ' positions of the parameters that follow.
            SQL += CInt(ANO) & ","
            SQL += CInt(MES) & ","
            SQL += Parametro(IND_OPER) & ","
            SQL += Parametro(COD_PART) & ","
            SQL += Parametro(COD_ITEM) & ","
            SQL += Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd")) & ","
            ' The monetary and rate values come from SQLDecimal as literal SQL text, not bound
            ' parameters, so they also leave the placeholder positions unchanged.
            SQL += Funcoes.SQLDecimal(VL_OPER) & ","
            SQL += Parametro(CST_PIS) & ","
            SQL += Funcoes.SQLDecimal(VL_BC_PIS) & ","
            SQL += Funcoes.SQLDecimal(ALIQ_PIS) & ","
            SQL += Funcoes.SQLDecimal(VL_PIS) & ","
            SQL += Parametro(CST_COFINS) & ","
            SQL += Funcoes.SQLDecimal(VL_BC_COFINS) & ","
            SQL += Funcoes.SQLDecimal(ALIQ_COFINS) & ","
            SQL += Funcoes.SQLDecimal(VL_COFINS) & ","
            SQL += Parametro(NAT_BC_CRED) & ","
            SQL += Parametro(IND_ORIG_CRED) & ","
            SQL += Parametro(COD_CTA) & ","
            SQL += Parametro(COD_CCUS) & ","
            SQL += Parametro(DESC_DOC_OPER) & ","
            SQL += Parametro(CodContribuicao) & ","
            SQL += Parametro(NatRecPIS) & ","
            SQL += Parametro(NatRecCOFINS) & ","
            SQL += Parametro(CodCred)
            SQL += ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch oleEx As OleDbException

            ' A duplicate key is recognised only by the substring "PK" in the exception text,
            ' which depends on the constraint's name. Any other database error falls through to
            ' the generic message.
            If oleEx.ToString.Contains("PK") Then

                MsgBox("Erro No Banco de Dados: " & "Duplicidade no Registro Inserido! Ja existe um Lançamento com os mesmos Participante, Item, e CST Pis/Cofins Lançados! Favor verificar!", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

            Else

                MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

            End If
            Exit Function

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function

        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Updates the row identified by the ten key columns. The SET list writes those same key fields
    ''' back with identical values, so only the non-key columns (values, rates, origin, cost centre,
    ''' description and the contribution codes) actually change. The number of affected rows is
    ''' ignored, so a key that matches nothing still returns True.
    ''' </summary>
    Public Function AlterarRegistroF100() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "UPDATE F100"
            SQL += " SET"
            SQL += " IND_OPER=" & Parametro(IND_OPER) & ","
            SQL += " COD_PART=" & Parametro(COD_PART) & ","
            SQL += " COD_ITEM=" & Parametro(COD_ITEM) & ","
            SQL += " DT_OPER=" & Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd")) & ","
            SQL += " VL_OPER=" & Funcoes.SQLDecimal(VL_OPER) & ","
            SQL += " CST_PIS=" & Parametro(CST_PIS) & ","
            SQL += " VL_BC_PIS=" & Funcoes.SQLDecimal(VL_BC_PIS) & ","
            SQL += " ALIQ_PIS=" & Funcoes.SQLDecimal(ALIQ_PIS) & ","
            SQL += " VL_PIS=" & Funcoes.SQLDecimal(VL_PIS) & ","
            SQL += " CST_COFINS=" & Parametro(CST_COFINS) & ","
            SQL += " VL_BC_COFINS=" & Funcoes.SQLDecimal(VL_BC_COFINS) & ","
            SQL += " ALIQ_COFINS=" & Funcoes.SQLDecimal(ALIQ_COFINS) & ","
            SQL += " VL_COFINS=" & Funcoes.SQLDecimal(VL_COFINS) & ","
            SQL += " NAT_BC_CRED=" & Parametro(NAT_BC_CRED) & ","
            SQL += " IND_ORIG_CRED=" & Parametro(IND_ORIG_CRED) & ","
            SQL += " COD_CTA=" & Parametro(COD_CTA) & ","
            SQL += " COD_CCUS=" & Parametro(COD_CCUS) & ","
            SQL += " DESC_DOC_OPER=" & Parametro(DESC_DOC_OPER) & ","
            SQL += " CodContribuicao=" & Parametro(CodContribuicao) & ","
            SQL += " NatRecPIS=" & Parametro(NatRecPIS) & ","
            SQL += " NatRecCOFINS=" & Parametro(NatRecCOFINS) & ","
            SQL += " CodCred=" & Parametro(CodCred)
            ' The SET placeholders are bound first and the WHERE placeholders after them, matching
            ' their order in the text. The WHERE leaves out ALIQ_PIS and ALIQ_COFINS, unlike
            ' SelectRegistroF100, so this update can change the rates.
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)

            SQL += " AND ANO=" & CInt(ANO)
            SQL += " AND MES=" & CInt(MES)
            SQL += " AND IND_OPER=" & Parametro(IND_OPER)
            SQL += " AND COD_PART=" & Parametro(COD_PART)
            SQL += " AND COD_ITEM=" & Parametro(COD_ITEM)
            SQL += " AND DT_OPER=" & Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd"))
            SQL += " AND CST_PIS=" & Parametro(CST_PIS)
            SQL += " AND CST_COFINS=" & Parametro(CST_COFINS)
            SQL += " AND NAT_BC_CRED=" & Parametro(NAT_BC_CRED)
            SQL += " AND COD_CTA=" & Parametro(COD_CTA)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Deletes every row matching the ten key columns, whatever its rates, and returns True even
    ''' when no row matched.
    ''' </summary>
    Public Function ExcluirRegistroF100() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE F100"
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)

            SQL += " AND ANO=" & CInt(ANO)
            SQL += " AND MES=" & CInt(MES)
            SQL += " AND IND_OPER=" & Parametro(IND_OPER)
            SQL += " AND COD_PART=" & Parametro(COD_PART)
            SQL += " AND COD_ITEM=" & Parametro(COD_ITEM)
            SQL += " AND DT_OPER=" & Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd"))
            SQL += " AND CST_PIS=" & Parametro(CST_PIS)
            SQL += " AND CST_COFINS=" & Parametro(CST_COFINS)
            SQL += " AND NAT_BC_CRED=" & Parametro(NAT_BC_CRED)
            SQL += " AND COD_CTA=" & Parametro(COD_CTA)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes the NaoUtilizado flag only on rows whose DESC_DOC_OPER is the literal used for
    ''' automatically generated expense rows. Unlike the other key lookups, it binds ANO and MES as
    ''' parameters and does not filter on COD_CTA. Errors are only shown; the caller gets no result.
    ''' </summary>
    Public Sub NaoUtilizaF100(NaoUtilizado As String)

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = " UPDATE  F100 "
            SQL += " SET    NaoUtilizado = " & Parametro(NaoUtilizado)
            SQL += " WHERE  CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL += " AND    ANO = " & Parametro(ANO)
            SQL += " AND    MES = " & Parametro(MES)
            SQL += " AND    IND_OPER = " & Parametro(IND_OPER)
            SQL += " AND    COD_PART = " & Parametro(COD_PART)
            SQL += " AND    COD_ITEM = " & Parametro(COD_ITEM)
            SQL += " AND    DT_OPER = " & Parametro(Format(CDate(DT_OPER), "yyyy/MM/dd"))
            SQL += " AND    CST_PIS = " & Parametro(CST_PIS)
            SQL += " AND    CST_COFINS = " & Parametro(CST_COFINS)
            SQL += " AND    NAT_BC_CRED = " & Parametro(NAT_BC_CRED)
            SQL += " AND    DESC_DOC_OPER	= '*** frt+seg+outda automatico ***'"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Lists every F100 row of the current CaixaEntrada, ANO and MES in the grid. Columns are
    ''' cleared first so that binding regenerates them from the query's columns.
    ''' </summary>
    Public Sub PopulaGridF100(ByRef dgv As DataGridView)

        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "SELECT "
            SQL += " IND_OPER, "
            SQL += " COD_PART, "
            ' For automatically generated rows, the item shown in the grid is blanked.
            ' COD_ITEM_Original keeps the stored value so a caller can still rebuild the full key
            ' from a grid row.
            SQL += " COD_ITEM = Case When DESC_DOC_OPER	= '*** frt+seg+outda automatico ***' then '' else COD_ITEM end, "
            SQL += " COD_ITEM_Original = COD_ITEM , "
            SQL += " DT_OPER, "
            ' VL_OPER is returned as text up to 20 characters long, so the grid shows the
            ' database's own rendering of the number rather than a .NET decimal format.
            SQL += " VL_OPER = convert(varchar(20), "
            SQL += " VL_OPER), "
            SQL += " CST_PIS, "
            SQL += " CST_COFINS, "
            SQL += " NAT_BC_CRED, "
            SQL += " NaoUtilizado = isnull(NaoUtilizado, ''), "
            SQL += " COD_CTA, "
            SQL += " ALIQ_PIS, "
            SQL += " ALIQ_COFINS"
            SQL += " FROM F100 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL += " AND ANO = " & Parametro(ANO)
            SQL += " AND MES = " & Parametro(MES)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill appends rows to an existing table, so clearing "Tabela" first keeps rows from
            ' an earlier call from piling up in the grid.
            If DataSet.Tables.Contains("Tabela") Then DataSet.Tables("Tabela").Clear()
            dtAdapter.Fill(DataSet, "Tabela")

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a detail table and a summary table of outgoing item lines that carry freight,
    ''' insurance or other expenses. Results go back through the ByRef DataTables. Div "S" narrows
    ''' both result sets to rows where the stored nature-of-revenue code differs from the one taken
    ''' from ProdutosFederal and the CST is not '01' or '49'.
    ''' </summary>
    Public Sub RelF100DespesasFrtSegOutDaAutomaticos(ByRef DatatableF100 As DataTable, ByRef DatatableResumo As DataTable, Optional Div As String = "N")

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = ""
            SQL += "	SELECT	COD_PART,"
            SQL += "	        DT_DOC,"
            SQL += "			R150_PART_NOME,"
            SQL += "			NUM_DOC,"
            SQL += "			COD_MOD,"
            SQL += "			C170_COD_ITEM,"
            SQL += "			C170_DESCR_COMPL,"
            SQL += " 	        TipoOperacao =  case When C170_CST_PIS in ('01', '02', '03') then '01 - Sujeito a Pagamento' else '02 - Não Sujeito a Pagamento' end,"
            ' VL_OPER treats each missing component as zero. For example, FRT 100, SEG null and
            ' OUT_DA 20 gives 120. With CST '01' and ALIQ_PIS 1.65, VL_PIS is 120 × 0.0165 = 1.98.
            ' A CST outside '01', '02', '03' gives a base and tax of 0. The COFINS columns are
            ' also decided by the PIS CST.
            SQL += "			VL_OPER			= isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0),"
            SQL += "			NatRecNota = NatRec,"
            SQL += "			NatRecCad = NatRec,"
            SQL += "			C170_VL_FRT,"
            SQL += "			C170_VL_SEG,"
            SQL += "			C170_VL_OUT_DA,"
            SQL += "			C170_VL_BC_PIS = case When C170_CST_PIS in ('01', '02', '03') then isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0) else '0' end,"
            SQL += "			C170_CST_PIS ,"
            SQL += "			C170_ALIQ_PIS,"
            SQL += "			C170_VL_PIS = case When C170_CST_PIS in ('01', '02', '03') then (isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0)) * (C170_ALIQ_PIS /100) else '0' end,"
            SQL += "			C170_ALIQ_COFINS,"
            SQL += "			C170_VL_COFINS = case When C170_CST_PIS in ('01', '02', '03') then (isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0)) * (C170_ALIQ_COFINS /100) else '0' end,"
            SQL += "            Observacao = 'Neste Relatório são apresentadas Notas Fiscais de Saidas com CFOP 5922 ou 6922, os campo CST e Alíquota do Cadastro de Produtos Federal o VL_OPER é composto de Frete + Seguro + Despesas .'"
            SQL += "	into #t "
            SQL += "	FROM	Buffer_c100 a (NOLOCK) "
            ' The placeholders in this batch are CaixaEntrada, MES, ANO, and later CaixaEntrada
            ' again inside the EXISTS subquery. The Parametro calls must keep that order.
            SQL += "	WHERE 	a.CaixaEntrada	= " & Parametro(CaixaEntrada)
            SQL += "	AND		a.Mes			= " & Parametro(MES)
            SQL += "	AND		a.Ano			= " & Parametro(ANO)
            SQL += "	and		a.IND_OPER			= '1'"
            SQL += "	and		a.C170_VL_ITEM			<> 0"
            SQL += "	and		a.COD_SIT not in ('02', '03')"
            ' A CFOP starting with 59 or 69 is excluded unless it is exactly 5922 or 6922. The
            ' next filter also removes the listed CFOPs, whatever their prefix.
            SQL += "	and		(left(a.C170_CFOP, 2) not in ('59', '69') or a.C170_CFOP	in ('5922', '6922')	)"
            SQL += "	AND		 (isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0)) >0"
            SQL += "	and		a.C170_CFOP not in ('5202', '6202', '5411', '6411', '5556', '6556', '5209', '5929', '6929')"
            ' NatRecCad is blanked on every row. Rows that do not match a ProdutosFederal product
            ' keep it blank, so under Div "S" they count as divergent whenever the invoice's
            ' NatRec is non-empty.
            SQL += " Update #t"
            SQL += " set NatRecCad = ''"
            ' This replaces the invoice's CST, rates and amounts with the outgoing values from
            ' ProdutosFederal. It applies only when the product matches, DT_DOC falls inside the
            ' validity range, IndAtivProd is '1', and the CaixaEntrada has PRD = 'S' in the linked
            ' TORROREXCaixaEntrada. Rows that fail these tests keep the invoice values.
            SQL += " Update #t"
            SQL += " set TipoOperacao =  case When CSTPisSaida in ('01', '02', '03') then '01 - Sujeito a Pagamento' else '02 - Não Sujeito a Pagamento' end,	"
            SQL += " 	C170_CST_PIS = CSTPisSaida,"
            SQL += " 	C170_ALIQ_PIS = f.LRealPISAliqSaida,"
            SQL += " 	C170_VL_BC_PIS = case When CSTPisSaida in ('01', '02', '03') then isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0) else '0' end,			"
            SQL += " 	C170_VL_PIS = case When CSTPisSaida in ('01', '02', '03') then (isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0)) * (LRealPISAliqSaida /100) else '0' end,			"
            SQL += " 	C170_ALIQ_COFINS = f.LRealCOFINSAliqSaida,"
            SQL += " 	C170_VL_COFINS =  case When CSTPisSaida in ('01', '02', '03') then (isnull(C170_VL_FRT,0) + isnull(C170_VL_SEG,0) + isnull(C170_VL_OUT_DA,0)) * (LRealCOFINSAliqSaida /100) else '0' end,	"
            SQL += " 	NatRecCad				= case when IndAtivProd = 'I' then f.NatRecPIS0 else f.NatRecPIS end "
            SQL += " from ProdutosFederal f"
            SQL += " Where Produto = C170_COD_ITEM"
            SQL += " and DT_DOC between VigenciaInicio	and VigenciaFinal"
            SQL += " and '1' = IndAtivProd "
            SQL += " and exists (select 1 from BRANCO.MYGASGER.dbo.TORROREXCaixaEntrada where identificacao = " & Parametro(CaixaEntrada) & " and PRD = 'S')"
            SQL += " SELECT  *"
            SQL += " from #t "
            ' The same optional filter is appended to both SELECTs so that the detail rows and the
            ' summary totals always describe the same set of rows.
            If Div = "S" Then
                SQL += " WHERE ((NatRecNota <> NatRecCad) and C170_CST_PIS not in ('01','49'))"
            End If

            SQL += "	SELECT	TipoOperacao,"
            SQL += "			C170_CST_PIS,"
            SQL += "			VL_OPER = sum(VL_OPER),"
            SQL += "			C170_VL_PIS = sum(C170_VL_PIS),"
            SQL += "			C170_VL_COFINS = sum(C170_VL_COFINS)"
            SQL += "	FROM #t"
            If Div = "S" Then
                SQL += " WHERE ((NatRecNota <> NatRecCad) and C170_CST_PIS not in ('01','49'))"
            End If
            SQL += "	GROUP BY TipoOperacao, C170_CST_PIS"

            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            ' Filling without a table name maps the batch's two result sets to "Table" and
            ' "Table1". Both tables are cleared first because Fill appends. Callers receive
            ' references to the shared DataSet's tables, so a later call refills the same objects
            ' they hold.
            If DataSet.Tables.Contains("Table") Then DataSet.Tables("Table").Clear()
            If DataSet.Tables.Contains("Table1") Then DataSet.Tables("Table1").Clear()
            dtAdapter.Fill(DataSet)

            DatatableF100 = DataSet.Tables("Table")
            DatatableResumo = DataSet.Tables("Table1")

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reports whether the current CaixaEntrada, ANO and MES already has any automatically
    ''' generated expense row in F100. Because Existe starts as False and stays False when an
    ''' exception is caught, a database error looks the same to the caller as "no rows".
    ''' </summary>
    Public Function VericaF100DespesasFrtSegOutDaAutomaticos() As Boolean
        Dim Existe As Boolean = False
        Try

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "SELECT * FROM F100 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL += " AND ANO=" & CInt(ANO)
            SQL += " AND MES=" & CInt(MES)
            SQL += " AND DESC_DOC_OPER	= '*** frt+seg+outda automatico ***'"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            ' Only the first row matters, so the reader is not advanced further.
            If RS.Read Then Existe = True

            RS.Close()

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        Catch oleEx As OleDbException
            MsgBox("Erro No Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then
                RS.Close()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return Existe
    End Function
End Class
