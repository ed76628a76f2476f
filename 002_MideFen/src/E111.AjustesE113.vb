' Rebuilds the item-level E113 adjustment rows of one fiscal document, then recomputes the E111
' totals from them. AjustesE113 builds a separate E111 object, C112, and calls ExcluirNotaE113 on
' it. It then reads the document's items from Buffer_C100, choosing the query by IND_OPER. For
' each qualifying item it either deletes or inserts an E113 row tagged with an OrigemTela code.
' When UF is "SP", origin-19 items are written through a C195 object as C195/C197 rows instead. If
' any E113 row was touched, ReconstituiRegistroE111 runs once per origin in a fixed order.
' Converte_Cod_Ajuste is a standalone lookup of COD_AJ_APUR. Both methods share the members SQL,
' cmd, RS and DB.
Imports System.Data.OleDb

Partial Public Class E111

    ''' <summary>
    ''' Passed as the third constructor argument to both the E111 and the C195 objects built in
    ''' AjustesE113.
    ''' </summary>
    Dim ConnectionStringSPED As String

    ''' <summary>
    ''' Record tag set on the C112 worker: "113" while E113 rows are written, and "E111" before the
    ''' E111 totals are rebuilt.
    ''' </summary>
    Public REG As String
    Public IND_EMIT As String
    Public COD_SIT As String

    ''' <summary>
    ''' Ano, Mes and CaixaEntrada select the period and box. The document key arrives as separate
    ''' fields. Each CX_/COD_AJ_APUR pair is handed to ReconstituiRegistroE111 for its origin code.
    ''' COD_AJ_APUR_11, _12, _13 and _19 are also stamped on the E113 rows. IndAtiv only filters the
    ''' origin-19 query.
    ''' </summary>
    Public Sub AjustesE113(ByVal Ano As String, _
                            ByVal Mes As String, _
                            ByVal CaixaEntrada As String, _
                            ByVal IND_OPER As String, _
                            ByVal COD_MOD As String, _
                            ByVal NUM_DOC As String, _
                            ByVal SER As String, _
                            ByVal COD_PART As String, _
                            ByVal CHV_DOC As String, _
                            ByVal UF As String, _
                            ByVal CX_COD_AJ_APUR As String, _
                            ByVal COD_AJ_APUR_11 As String, _
                            ByVal CX_COD_AJ_APUR_ENTRADA As String, _
                            ByVal COD_AJ_APUR_12 As String, _
                            ByVal CX_COD_AJ_APUR_13 As String, _
                            ByVal COD_AJ_APUR_13 As String, _
                            ByVal CX_COD_AJ_APUR_18 As String, _
                            ByVal COD_AJ_APUR_18 As String, _
                            ByVal CX_COD_AJ_APUR_19 As String, _
                            ByVal COD_AJ_APUR_19 As String, _
                            ByVal IndAtiv As String)

        ' All E113 work goes through this new object rather than Me. Its fields are overwritten
        ' for every row read, so every value a row needs is reassigned inside each loop.
        Dim C112 As New E111(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)

        C112.ANO = Ano
        C112.MES = Mes

        ' Becomes True when any E113 row is inserted or deleted, whether origin 11, 12, 13 or
        ' non-SP 19. It is the only gate for the E111 rebuild at the end.
        Dim foi As Boolean = False
        Dim foi_nc As Boolean = False

        Dim Classe195 As C195


        C112.REG = "113"
        C112.DESCR_COMPL_AJ = ""
        C112.IND_OPER = IND_OPER
        C112.COD_MOD = COD_MOD
        C112.SER = SER
        C112.oSUB = ""
        C112.NUM_DOC = NUM_DOC
        C112.CHV_DOC = CHV_DOC

        ' Runs once, before any item is read, with the document key fields above already set on
        ' C112. It runs even when IND_OPER matches neither branch below.
        C112.ExcluirNotaE113()

        ' Reset because both branches build their query with +=.
        SQL = ""
        Dim OrigemTela As String = ""

        ' Converte_Cod_Ajuste closes DB in its Finally block, so it is reopened here when needed.
        If DB.State = ConnectionState.Closed Then DB.Open()

        ' Only "1" and "0" run a query. Any other value leaves foi False, so no E111 rebuild
        ' happens.
        If IND_OPER = "1" Then

            SQL += " SELECT"
            SQL += " COD_PART,"
            SQL += " DT_DOC,"
            SQL += " C170_NUM_ITEM,"
            SQL += " C170_COD_ITEM,"
            SQL += " C170_VL_ICMS, "
            SQL += " COD_SIT, "
            SQL += " C170_CFOP, "
            SQL += " C170_VL_ITEM"
            SQL += " FROM    Buffer_C100 b WITH (NOLOCK)"
            SQL += " WHERE   Ano=?"
            SQL += " AND     Mes=?"
            SQL += " AND     CaixaEntrada=?"
            SQL += " AND     IND_OPER=?"
            SQL += " AND     COD_MOD=?"
            ' Only two kinds of outgoing items qualify: 5411/6411 (origin 11) and 5202/6202
            ' (origin 12 candidates).
            SQL += " AND     b.C170_CFOP in ('5411','6411', '5202', '6202' )"
            ' NUM_DOC goes through Val rather than a parameter, so "000123" becomes 123 and a
            ' non-numeric value becomes 0.
            SQL += " AND     NUM_DOC=" & Val(NUM_DOC)
            SQL += " AND     COD_PART=?"

            cmd.CommandTimeout = 900

            cmd.CommandText = SQL
            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls must
            ' follow the order of the ? marks in the WHERE clause.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@IND_OPER", IND_OPER)
            cmd.Parameters.AddWithValue("@COD_MOD", COD_MOD)
            cmd.Parameters.AddWithValue("@COD_PART", COD_PART)
            Try
                RS = cmd.ExecuteReader
            Finally
                ' The Finally clears the parameters whether or not ExecuteReader throws. The open
                ' reader no longer needs them.
                cmd.Parameters.Clear()
            End Try
            Try
                foi = False

                Do While RS.Read

                    C112.COD_PART = RS("COD_PART")
                    C112.IND_OPER = IND_OPER
                    C112.COD_MOD = COD_MOD
                    C112.SER = SER
                    C112.oSUB = ""
                    C112.NUM_DOC = NUM_DOC
                    C112.CHV_DOC = CHV_DOC
                    ' CDate throws on a null or unparsable DT_DOC. The Catch below then shows the
                    ' message and rethrows.
                    C112.DT_DOC = Format(CDate(RS("DT_DOC")), "dd/MM/yyyy")
                    C112.COD_ITEM = RS("C170_COD_ITEM")
                    C112.NUM_ITEM = RS("C170_NUM_ITEM")

                    ' Declared inside the loop, so both reset for every item. For 5411/6411 items
                    ' they stay "" and 0.
                    Dim TipoEmpresa As String = ""
                    Dim AL_SN As Double = 0

                    ' For 5411/6411 items, the adjustment is the item's ICMS exactly as stored.
                    If RS("C170_CFOP").ToString.Trim = "5411" Or RS("C170_CFOP").ToString.Trim = "6411" Then
                        C112.VL_AJ_ITEM = RS("C170_VL_ICMS")
                    Else

                        If RS("C170_CFOP").ToString.Trim = "5202" Or RS("C170_CFOP").ToString.Trim = "6202" Then

                            '22/01/2014
                            '# Cria o comando para descobrir se o Participante é Simples Nacional ou Lucro Real/Presumido
                            Dim cmdSN As New OleDbCommand
                            ' A separate command is used so that cmd and its still-open reader RS
                            ' are left untouched while the participant is looked up.
                            cmdSN.Connection = DB
                            ' ISNULL turns a missing rate into 0 and a missing regime into 'N'.
                            ' This also replaces the text in SQL, but the main query has already
                            ' run.
                            SQL = "SELECT ALIQ_SN = ISNULL(ALIQ_SN,0), RegimeTributarioSimplesNac = isnull(RegimeTributario,'N') FROM Participante (NOLOCK)"
                            SQL += " WHERE cnpjcpf =?"
                            cmdSN.CommandText = SQL
                            cmdSN.Parameters.AddWithValue("@cnpjcpf", RS("COD_PART"))

                            Dim RSSN As OleDb.OleDbDataReader

                            '22/01/2014
                            '# Depois de criar o comando, executa a ação de Select no Banco de Dados
                            RSSN = cmdSN.ExecuteReader

                            '22/01/2014
                            '# Se encontrar algum registro, a variável TipoEmpresa recebe o Valor
                            If RSSN.Read Then
                                TipoEmpresa = RSSN("RegimeTributarioSimplesNac").ToString.Trim
                                AL_SN = RSSN("ALIQ_SN")
                            End If
                            '22/01/2014
                            '# Fecha o RSSN
                            RSSN.Close()

                            ' With no participant row or a null rate, AL_SN stays 0 and VL_AJ_ITEM
                            ' is set to 0 for this item.
                            If AL_SN <> 0 Then
                                ' The rate is a percentage applied to the item value. For example,
                                ' VL_ITEM 1000 with ALIQ_SN 3.5 gives 1000 × 0.035 = 35. That is
                                ' formatted as "35.0000" before Funcoes.MyVal.
                                C112.VL_AJ_ITEM = Funcoes.MyVal(Format(RS("C170_VL_ITEM") * (AL_SN / 100), "#0.0000"))
                            Else
                                C112.VL_AJ_ITEM = 0
                            End If

                        End If

                    End If

                    ' Cleared per row so an item that matches neither case does not inherit the
                    ' previous item's code. The blank check below then skips it.
                    OrigemTela = ""
                    C112.COD_AJ_APUR = ""
                    If (RS("C170_CFOP").ToString.Trim = "5411" Or RS("C170_CFOP").ToString.Trim = "6411") And IND_OPER = "1" Then
                        OrigemTela = "11"
                        C112.OrigemTela = OrigemTela
                        C112.COD_AJ_APUR = COD_AJ_APUR_11
                    ElseIf (RS("C170_CFOP").ToString.Trim = "5202" Or RS("C170_CFOP").ToString.Trim = "6202") And IND_OPER = "1" And TipoEmpresa = "S" Then
                        OrigemTela = "12"
                        C112.OrigemTela = OrigemTela
                        C112.COD_AJ_APUR = COD_AJ_APUR_12
                    End If

                    If C112.COD_AJ_APUR.Trim <> "" Then
                        ' Status 02, 03 or 04 deletes this item's row for the origin instead of
                        ' inserting one. That still counts as a change for foi.
                        If RS("COD_SIT") = "02" Or RS("COD_SIT") = "03" Or RS("COD_SIT") = "04" Then
                            C112.ExcluirRegistroE113(False, OrigemTela)

                            foi = True

                        Else
                            ' Only positive amounts are inserted. A zero from a missing Simples
                            ' rate writes nothing and leaves foi as it was.
                            If Val(Funcoes.MyVal(C112.VL_AJ_ITEM)) > 0 And OrigemTela <> "" Then
                                C112.IncluirRegistroE113(OrigemTela)
                                foi = True
                            End If
                        End If

                    End If

                Loop

            Catch ex As Exception
                ' The user sees the message, then the exception is rethrown to the caller. The
                ' Finally closes RS on both paths.
                MsgBox(ex.Message.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                Throw
            Finally
                RS.Close()
            End Try

            ' The origin-19 query runs only for outgoing documents and only when a code 19 was
            ' supplied.
            If COD_AJ_APUR_19.Trim <> "" Then
                SQL = " SELECT"
                SQL += " COD_PART,"
                SQL += " DT_DOC,"
                SQL += " IND_EMIT,"
                SQL += " C170_NUM_ITEM,"
                SQL += " C170_COD_ITEM,"
                SQL += " C170_VL_ICMS, "
                SQL += " C170_VL_BC_ICMS, "
                SQL += " C170_ALIQ_ICMS, "
                SQL += " COD_SIT, "
                SQL += " C170_CFOP "
                ' The two tables are joined through the WHERE clause. The product code must match,
                ' the product's UF must differ from the participant's UF, and DT_E_S must fall
                ' inside the product's validity window.
                SQL += " FROM    Buffer_C100 b WITH (NOLOCK), ProdutosSefaz p (nolock)"
                SQL += " WHERE   b.Ano=?"
                SQL += " AND     b.Mes=?"
                SQL += " AND     b.CaixaEntrada=?"
                SQL += " AND     b.IND_OPER=?"
                SQL += " AND     b.COD_PART=?"
                SQL += " AND     b.COD_MOD=?"
                SQL += " AND     b.NUM_DOC=" & Val(NUM_DOC)
                ' The item qualifies if any of the three CST columns is 10, 60 or 70. In addition,
                ' the last two characters of XMLCST_ICMS must be 00, 10 or 20; for example, "010"
                ' reads as "10".
                SQL += " AND     (     p.CSTInd in ('10', '60', '70')"
                SQL += "               OR p.CST in ('10', '60', '70')"
                SQL += "               OR p.CSTVar in ('10', '60', '70') )"
                SQL += " AND     right(b.XMLCST_ICMS,2) in ('00', '10', '20') "
                SQL += " AND     b.C170_COD_ITEM		= p.Produto"
                SQL += " AND     p.UF <> b.R150_PART_UF"
                SQL += " AND     b.DT_E_S				>= p.VigenciaInicio"
                SQL += " AND     b.DT_E_S				<= p.VigenciaFinal"
                ' Appends an extra condition built from IndAtiv against the alias p.
                SQL += Funcoes.AjustaAtividade(IndAtiv, "p")

                cmd.CommandTimeout = 900

                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Ano", Ano)
                cmd.Parameters.AddWithValue("@Mes", Mes)
                cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                cmd.Parameters.AddWithValue("@IND_OPER", IND_OPER)
                ' Here COD_PART is added before COD_MOD, matching the order of the placeholders in
                ' this query. The first query uses the opposite order.
                cmd.Parameters.AddWithValue("@COD_PART", COD_PART)
                cmd.Parameters.AddWithValue("@COD_MOD", COD_MOD)
                Try
                    RS = cmd.ExecuteReader
                Finally
                    cmd.Parameters.Clear()
                End Try
                Try
                    Do While RS.Read

                        ' Outside SP the item becomes an E113 row. In SP it becomes a C195/C197
                        ' pair instead, and only foi_nc is set, not foi.
                        If UF <> "SP" Then
                            C112.COD_PART = RS("COD_PART")
                            C112.IND_OPER = IND_OPER
                            C112.COD_MOD = COD_MOD
                            C112.SER = SER
                            C112.oSUB = ""
                            C112.NUM_DOC = NUM_DOC
                            C112.CHV_DOC = CHV_DOC
                            C112.DT_DOC = Format(CDate(RS("DT_DOC")), "dd/MM/yyyy")
                            C112.COD_ITEM = RS("C170_COD_ITEM")
                            C112.NUM_ITEM = RS("C170_NUM_ITEM")
                            OrigemTela = "19"
                            ' As with origin 11, the adjustment is the item's stored ICMS.
                            C112.VL_AJ_ITEM = RS("C170_VL_ICMS")

                            C112.OrigemTela = OrigemTela
                            C112.COD_AJ_APUR = COD_AJ_APUR_19

                            If (RS("COD_SIT") = "02" Or RS("COD_SIT") = "03" Or RS("COD_SIT") = "04") Then
                                C112.ExcluirRegistroE113(False, OrigemTela)
                                foi = True
                            Else
                                ' No blank-code check is needed here because the If above already
                                ' requires a non-blank COD_AJ_APUR_19.
                                If Val(Funcoes.MyVal(C112.VL_AJ_ITEM)) > 0 Then
                                    C112.IncluirRegistroE113(OrigemTela)
                                    foi = True
                                End If
                            End If

                        Else
                            ' A new C195 object is created for every SP item, so no field carries
                            ' over between items.
                            Classe195 = New C195(ConnectionStringMYGASGER, _
                                                 ConnectionStringCENTRALIZADOR, _
                                                 ConnectionStringSPED, _
                      CaixaEntrada)


                            OrigemTela = "19"

                            Classe195.Mes = Mes
                            Classe195.Ano = Ano
                            Classe195.IND_OPER = IND_OPER
                            Classe195.IND_EMIT = RS("IND_EMIT")
                            Classe195.COD_PART = RS("COD_PART")
                            ' Fixed at "55" regardless of the COD_MOD argument.
                            Classe195.COD_MOD = "55"
                            Classe195.COD_SIT = RS("COD_SIT")
                            Classe195.SER = SER
                            Classe195.NUM_DOC = NUM_DOC
                            Classe195.OrigemTela = OrigemTela
                            Classe195.COD_ITEM = RS("C170_COD_ITEM")
                            Classe195.NUM_ITEM = RS("C170_NUM_ITEM")
                            Classe195.COD_AJ_APUR = COD_AJ_APUR_19
                            Classe195.VL_BC_ICMS = RS("C170_VL_BC_ICMS")
                            Classe195.ALIQ_ICMS = RS("C170_ALIQ_ICMS")
                            Classe195.VL_ICMS = RS("C170_VL_ICMS")
                            Classe195.VL_OUTROS = "0.00"
                            Classe195.UF = UF

                            ' For cancelled statuses, C197 is deleted before C195, and C195's
                            ' delete receives True.
                            If RS("COD_SIT") = "02" Or RS("COD_SIT") = "03" Or RS("COD_SIT") = "04" Then
                                Classe195.ExcluirRegistroC197(OrigemTela)
                                Classe195.ExcluirRegistroC195(OrigemTela, True)
                            Else
                                If Val(Funcoes.MyVal(Classe195.VL_ICMS)) > 0 Then
                                    ' For an active item with ICMS above zero, each record type
                                    ' gets a delete followed by an insert for the same OrigemTela,
                                    ' C195 first and then C197. A zero ICMS changes nothing.
                                    Classe195.ExcluirRegistroC195(OrigemTela, False)
                                    Classe195.IncluirRegistroC195(OrigemTela)
                                    Classe195.ExcluirRegistroC197(OrigemTela)
                                    Classe195.IncluirRegistroC197(OrigemTela)
                                End If
                            End If

                            foi_nc = True


                        End If

                    Loop

                Catch ex As Exception
                    MsgBox(ex.Message.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Throw
                Finally
                    RS.Close()
                End Try
            End If

        ElseIf IND_OPER = "0" Then

            ' SQL is still "" from the reset above, so this builds the incoming query from
            ' scratch.
            SQL += " SELECT"
            SQL += " COD_PART,"
            SQL += " DT_DOC,"
            SQL += " C170_NUM_ITEM,"
            SQL += " C170_COD_ITEM,"
            SQL += " C170_VL_ICMS, "
            SQL += " COD_SIT, "
            SQL += " C170_CFOP, "
            SQL += " C170_VL_ITEM,"
            SQL += " ValorCredICMSSimplesNac "
            ' Joined with Participante and limited to RegimeTributario 'S'. Only 1102/2102
            ' purchases with CST 101, 201 or 900 are read.
            SQL += " FROM    Buffer_C100 b  (nolock), Participante p (nolock) "
            SQL += " WHERE   Ano=?"
            SQL += " AND     Mes=?"
            SQL += " AND     CaixaEntrada=?"
            SQL += " AND     IND_OPER=?"
            SQL += " AND     COD_MOD=?"
            SQL += " AND     b.C170_CFOP in ('1102','2102')"
            SQL += " AND     XMLCST_ICMS in ('101','201','900')"
            SQL += " AND     NUM_DOC=" & Val(NUM_DOC)
            ' SER is also passed through Val, so a non-numeric series becomes 0.
            SQL += " AND     SER=" & Val(SER)
            SQL += " AND     COD_PART=?"
            SQL += " AND     p.cnpjcpf	= b.COD_PART"
            SQL += " AND     p.RegimeTributario = 'S'"

            cmd.CommandTimeout = 900

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@IND_OPER", IND_OPER)
            cmd.Parameters.AddWithValue("@COD_MOD", COD_MOD)
            cmd.Parameters.AddWithValue("@COD_PART", COD_PART)
            Try
                RS = cmd.ExecuteReader
            Finally
                cmd.Parameters.Clear()
            End Try
            Try
                Do While RS.Read

                    C112.COD_PART = RS("COD_PART")
                    C112.IND_OPER = IND_OPER
                    C112.COD_MOD = COD_MOD
                    C112.SER = SER
                    C112.oSUB = ""
                    C112.NUM_DOC = NUM_DOC
                    C112.CHV_DOC = CHV_DOC
                    C112.DT_DOC = Format(CDate(RS("DT_DOC")), "dd/MM/yyyy")
                    C112.COD_ITEM = RS("C170_COD_ITEM")
                    C112.NUM_ITEM = RS("C170_NUM_ITEM")
                    ' The adjustment is the stored Simples Nacional credit value, not a rate
                    ' computed here.
                    C112.VL_AJ_ITEM = RS("ValorCredICMSSimplesNac")
                    OrigemTela = "13"
                    C112.COD_AJ_APUR = COD_AJ_APUR_13
                    C112.OrigemTela = OrigemTela

                    If C112.COD_AJ_APUR.Trim <> "" Then
                        ' On this incoming side, the statuses that delete instead of insert are 02
                        ' and 06, not the 02/03/04 used for outgoing items.
                        If RS("COD_SIT") = "02" Or RS("COD_SIT") = "06" Then
                            C112.ExcluirRegistroE113(False, OrigemTela)
                            foi = True
                        Else
                            If Val(Funcoes.MyVal(C112.VL_AJ_ITEM)) > 0 And OrigemTela <> "" Then
                                C112.IncluirRegistroE113(OrigemTela)
                                foi = True
                            End If
                        End If
                    End If

                Loop

            Catch ex As Exception
                MsgBox(ex.Message.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                Throw
            Finally
                RS.Close()
            End Try

        End If

        ' Origins are rebuilt in the fixed order 11, 12, 13, 18, 19, even though this method
        ' writes no origin-18 rows. OrigemTela is set before each call. A False result throws with
        ' that origin in the message and stops the remaining origins.
        If foi Then
            Try
                C112.REG = "E111"
                C112.OrigemTela = "11"
                If Not C112.ReconstituiRegistroE111(CX_COD_AJ_APUR, COD_AJ_APUR_11, "11", UF) Then
                    Throw New Exception("Reconstituição Não Efetuada do Registro E111 ao Processar OrigemTela = '11'! Refaça o Processamento!")
                End If

                C112.OrigemTela = "12"
                If Not C112.ReconstituiRegistroE111(CX_COD_AJ_APUR_ENTRADA, COD_AJ_APUR_12, "12", UF) Then
                    Throw New Exception("Reconstituição Não Efetuada do Registro E111 ao Processar OrigemTela = '12'! Refaça o Processamento!")
                End If

                C112.OrigemTela = "13"
                If Not C112.ReconstituiRegistroE111(CX_COD_AJ_APUR_13, COD_AJ_APUR_13, "13", UF) Then
                    Throw New Exception("Reconstituição Não Efetuada do Registro E111 ao Processar OrigemTela = '13'! Refaça o Processamento!")
                End If

                C112.OrigemTela = "18"
                If Not C112.ReconstituiRegistroE111(CX_COD_AJ_APUR_18, COD_AJ_APUR_18, "18", UF) Then
                    Throw New Exception("Reconstituição Não Efetuada do Registro E111 ao Processar OrigemTela = '18'! Refaça o Processamento!")
                End If

                C112.OrigemTela = "19"
                If Not C112.ReconstituiRegistroE111(CX_COD_AJ_APUR_19, COD_AJ_APUR_19, "19", UF) Then
                    Throw New Exception("Reconstituição Não Efetuada do Registro E111 ao Processar OrigemTela = '19'! Refaça o Processamento!")
                End If

            Catch ex As Exception
                ' The caller receives a plain Exception carrying only the message. The original
                ' exception type is not kept.
                Throw New Exception(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Looks up the COD_AJ_APUR mapped to a screen adjustment code and returns it through the ByRef
    ''' argument. The result is "" when no row matches.
    ''' </summary>
    Public Sub Converte_Cod_Ajuste(ByVal CodigoAjuste_CaixaEntrada As String, ByRef COD_AJ_APUR As String)
        Try
            Dim eof As Boolean

            ' DB is switched to the centralizer connection string. OleDbConnection rejects a
            ' ConnectionString change while open, so DB must be closed on entry.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT COD_AJ_APUR "
            SQL += " FROM TORROREXCodAjusteE111 WITH (NOLOCK)"
            SQL += " WHERE CodigoAjuste = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodigoAjuste", CodigoAjuste_CaixaEntrada)
            Try
                RS = cmd.ExecuteReader()
            Finally
                cmd.Parameters.Clear()
            End Try
            ' Read returns True when a row exists. Only the first matching row is used.
            eof = RS.Read

            If eof Then

                COD_AJ_APUR = RS("COD_AJ_APUR").ToString.Trim

            Else

                COD_AJ_APUR = ""

            End If

            RS.Close()


        Catch ex As OleDbException
            ' Database errors are rewrapped with the "Erro No Banco de Dados: " prefix, and other
            ' errors keep only their message. Either way, the Finally leaves DB closed.
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub



End Class
