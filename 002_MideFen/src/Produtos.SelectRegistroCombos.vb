' Loads product records and lookup lists through one shared connection DB, command cmd and the SQL
' and RS members, switching DB between the SPED and MYGASGER connection strings on each call.
' Every database method sets the connection string, opens DB only when it is closed, builds SQL
' text for queries or stored-procedure calls, and closes DB in Finally, so calls on the same
' instance must not overlap. Results go into named DataSet tables for the caller or straight into
' ComboBox items, while RecuperaImpostosMatriz reduces the procedure's rows to one product code or
' a marker. Database and other errors are shown in a message box and not rethrown, so callers can
' receive partial results.
Partial Public Class Produtos

    ''' <summary>
    ''' LocalPesquisa picks the source: "L" and "C" use SPED, "M" uses MYGASGER, and any other value
    ''' keeps DB's current connection string. ProdutosFederal, ProdutosSefaz, ProdutosFederal1 and
    ''' ProdutosFederal2 are always filled. Produtos, ProdutosCB, R0205 and ProdutosAtomicos are
    ''' filled only for "L", and PossiveisVigenciaInicioFederal is only set on that path.
    ''' </summary>
    Public Sub SelectRegistroCompleto(ByVal LocalPesquisa As String, ByRef DtSet As DataSet, ByRef Produto As String, ByVal IndAtiv As String, ByVal DataReferencia As Date, ByVal CaixaEntrada As String, ByVal VincularCaixaEntradaProdutosCB As String, ByRef PossiveisVigenciaInicioFederal As String, ByVal IndAtiv1 As String, ByVal IndAtiv2 As String, ByVal ProdutoReferencial As String, ByVal RegimeEspecialICMS As String, ByVal RegimeEspecialICMSDePara As String, ByVal RegimeEspecialICMS2 As String, ByVal RegimeBenefEspICMS As String, ByVal CaixaEntradaUF As String)
        Dim DA As OleDb.OleDbDataAdapter

        Try
            If LocalPesquisa = "L" Or LocalPesquisa = "C" Then
                DB.ConnectionString = ConnectionStringSPED
            ElseIf LocalPesquisa = "M" Then
                DB.ConnectionString = ConnectionStringMYGASGER
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The subqueries resolve the genre, NCM chapter and NCM item descriptions. A code with
            ' no matching row gives a null description and does not drop the product row.
            If LocalPesquisa = "L" Then

                SQL = "select p.*,"
                SQL += "DescGeneroItem = (select descricao from GeneroItem g (nolock) where g.codigo = p.GeneroItem),"
                SQL += "DescNCMCapitulo = (select descricao from NCMCapitulo n (nolock) where n.capitulo = p.capitulo),"
                SQL += "DescNCMItem = (select descricao from NCMItem n (nolock) where n.capitulo = p.capitulo and n.item = p.item)"
                SQL += " from Produtos p (nolock)"
                SQL += " where cnpjcpfMandatorio = '99999999999999'"
                SQL += " and Produto = " & Funcoes.aspas(Produto)

                cmd.CommandText = SQL
                Dim Da1 = New OleDb.OleDbDataAdapter
                Da1.SelectCommand = cmd
                ' The Produtos table filled here is read again further down to get the referential
                ' product.
                Da1.Fill(DtSet, "Produtos")

                SQL = "select CB, FatorConvComercial from ProdutosCB (nolock)"
                SQL += " where cnpjcpfMandatorio = '99999999999999'"
                SQL += " and Produto = " & Funcoes.aspas(Produto)
                ' When VincularCaixaEntradaProdutosCB is "S", the ProdutosCB rows are limited to
                ' the given CaixaEntrada. Any other value returns every row for the product.
                If VincularCaixaEntradaProdutosCB = "S" Then SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)

                cmd.CommandText = SQL
                Dim Da4 = New OleDb.OleDbDataAdapter
                Da4.SelectCommand = cmd
                Da4.Fill(DtSet, "ProdutosCB")

                PossiveisVigenciaInicioFederal = ""
                SQL = "select VigenciaInicio from ProdutosFederal with (NOLOCK)"
                SQL += " where cnpjcpfMandatorio = '99999999999999'"
                SQL += " and Produto = " & Funcoes.aspas(Produto)
                ' The text returned by Funcoes.AjustaAtividade is appended directly after the
                ' product condition.
                SQL += Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' The start dates are joined as dd/MM/yyyy with a pipe after each one, so two rows
                ' give "d1|d2|". The step below drops the final pipe to leave "d1|d2", and when
                ' there are no rows the output stays empty.
                Do While RS.Read
                    PossiveisVigenciaInicioFederal += Format(RS("VigenciaInicio"), "dd/MM/yyyy") & "|"
                Loop
                RS.Close()
                If PossiveisVigenciaInicioFederal.Trim.Length <> 0 _
                Then PossiveisVigenciaInicioFederal = Mid(PossiveisVigenciaInicioFederal, 1, PossiveisVigenciaInicioFederal.Trim.Length - 1)

            End If

            ' Federal data for the product at DataReferencia, sent as yyyy/MM/dd text. For "M" the
            ' activity is passed as @IndAtiv together with @CaixaEntrada. For "L" and "C" it is
            ' passed as @IndAtivProd, so the parameter name depends on the source.
            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = 'F',"
            SQL += "@Produto = " & Funcoes.aspas(Produto) & ","
            SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataReferencia, "yyyy/MM/dd"))

            If LocalPesquisa = "M" Then
                SQL += ",@IndAtiv = " & Funcoes.aspas(IndAtiv)
                SQL += ",@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ElseIf LocalPesquisa = "L" Or LocalPesquisa = "C" Then
                SQL += ",@IndAtivProd = " & Funcoes.aspas(IndAtiv)
            End If

            cmd.CommandText = SQL
            DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = cmd
            DA.Fill(DtSet, "ProdutosFederal")

            ' The same procedure is called with @Tipo 'V' and the caixa's UF to fill
            ' ProdutosSefaz. Only "M" also sends the caixa and the four ICMS regime values.
            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = 'V',"
            SQL += "@Produto = " & Funcoes.aspas(Produto) & ","
            SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataReferencia, "yyyy/MM/dd")) & ","
            SQL += "@UF = " & Funcoes.aspas(CaixaEntradaUF)
            If LocalPesquisa = "M" Then
                SQL += ",@IndAtiv = " & Funcoes.aspas(IndAtiv)
                SQL += ",@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += ",@RegimeEspecialICMS = " & Funcoes.aspas(RegimeEspecialICMS)
                SQL += ",@RegimeEspecialICMSDePara = " & Funcoes.aspas(RegimeEspecialICMSDePara)
                SQL += ",@RegimeEspecialICMS2 = " & Funcoes.aspas(RegimeEspecialICMS2)
                SQL += ",@RegimeBenefEspICMS = " & Funcoes.aspas(RegimeBenefEspICMS)
            ElseIf LocalPesquisa = "L" Or LocalPesquisa = "C" Then
                SQL += ",@IndAtivProd = " & Funcoes.aspas(IndAtiv)
            End If

            cmd.CommandText = SQL
            Dim da2 = New OleDb.OleDbDataAdapter
            da2.SelectCommand = cmd
            da2.Fill(DtSet, "ProdutosSefaz")

            ' DA still holds the adapter created for ProdutosFederal and is reused here by
            ' resetting its SelectCommand to the shared cmd.
            If LocalPesquisa = "L" Then

                SQL = "select * from R0205"
                SQL += " WHERE COD_ITEM = " & Funcoes.aspas(Produto)

                cmd.CommandText = SQL
                DA.SelectCommand = cmd
                DA.Fill(DtSet, "R0205")

                SQL = "select * from ProdutosAtomicos with (NOLOCK)"
                SQL += " WHERE Produto = " & Funcoes.aspas(Produto)

                cmd.CommandText = SQL
                DA.SelectCommand = cmd
                DA.Fill(DtSet, "ProdutosAtomicos")

            End If

            ' For "L", the remaining queries must run on MYGASGER. DB is closed first because an
            ' OleDbConnection's connection string cannot be changed while it is open. "M" is
            ' already on MYGASGER, while "C" stays on SPED.
            If LocalPesquisa = "L" Then
                If DB.State = ConnectionState.Open Then DB.Close()
                DB.ConnectionString = ConnectionStringMYGASGER
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' For "L", the referential product comes from the first Produtos row, and an empty
            ' table keeps the passed value. "C" and "M" use the argument as given. The new value
            ' stays local because the parameter is ByVal.
            If LocalPesquisa = "L" Then
                If DtSet.Tables("Produtos").Rows.Count > 0 _
                Then ProdutoReferencial = DtSet.Tables("Produtos").Rows(0).Item("ProdutoReferencialSPED").ToString.Trim
            End If

            ' ProdutosFederal1 and ProdutosFederal2 hold federal data for the referential product.
            ' With "M" the two calls differ only in IndAtiv1 versus IndAtiv2. With "L" or "C" both
            ' calls send identical text.
            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = 'F',"
            SQL += "@Produto = " & Funcoes.aspas(ProdutoReferencial) & ","
            SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataReferencia, "yyyy/MM/dd"))

            If LocalPesquisa = "M" Then
                SQL += ", @IndAtiv = " & Funcoes.aspas(IndAtiv1)
            End If

            cmd.CommandText = SQL
            DA.SelectCommand = cmd
            DA.Fill(DtSet, "ProdutosFederal1")

            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = 'F',"
            SQL += "@Produto = " & Funcoes.aspas(ProdutoReferencial) & ","
            SQL += "@DataReferencia = " & Funcoes.aspas(Format(DataReferencia, "yyyy/MM/dd"))

            If LocalPesquisa = "M" Then
                SQL += ", @IndAtiv = " & Funcoes.aspas(IndAtiv2)
            End If

            cmd.CommandText = SQL
            DA.SelectCommand = cmd
            DA.Fill(DtSet, "ProdutosFederal2")

        Catch oleEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As System.Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on every path, so each call leaves the shared connection closed.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    Public Sub SelectRegistroSefaz(ByVal LocalPesquisa As String, ByRef DtSet As DataSet, ByRef Produto As String, ByVal Tipo As String, ByVal UF As String, ByVal IndAtiv As String)
        Dim DA As OleDb.OleDbDataAdapter

        Try
            If LocalPesquisa = "L" Or LocalPesquisa = "C" Then
                DB.ConnectionString = ConnectionStringSPED
            ElseIf LocalPesquisa = "M" Then
                DB.ConnectionString = ConnectionStringMYGASGER
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = 'V',"
            SQL += "@Produto = " & Funcoes.aspas(Produto) & ","
            SQL += "@UF = " & Funcoes.aspas(Format(UF, "")) & ","
            SQL += "@IndAtiv = " & Funcoes.aspas(IndAtiv)

            cmd.CommandText = SQL
            DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = cmd
            DA.Fill(DtSet, "ProdutosSefaz")

        Catch oleEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As System.Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    Public Sub PopulaComboNCM(ByRef combo As System.Windows.Forms.ComboBox, ByVal capitulo As String)

        Try
            ' The combo is cleared and given an empty first entry before the connection opens. On
            ' a database error only that empty entry remains, which also lets the user choose no
            ' NCM.
            combo.Items.Clear()
            combo.Items.Add("")

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' A blank or whitespace-only capitulo lists the chapters. Otherwise the items of that
            ' chapter are listed, each shown as "code - description".
            If capitulo.Trim.Length = 0 Then
                SQL = "select codigo = capitulo, descricao from NCMCapitulo (nolock)"
            Else
                SQL = "select codigo = item, descricao from NCMItem (nolock)"
                SQL = SQL & " where capitulo = " & Funcoes.aspas(capitulo)
            End If

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            Do While RS.Read
                combo.Items.Add(RS("codigo").ToString.Trim & " - " & RS("descricao").ToString.Trim)
            Loop
            RS.Close()

        Catch oleEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As System.Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A fixed list of item types in which every label begins with the same two-digit code that is
    ''' passed as the entry's second argument. No database access is involved.
    ''' </summary>
    Public Sub PopulaComboTipoItem(ByRef combo As System.Windows.Forms.ComboBox)

        combo.Items.Clear()

        Dim c As New ComboItem
        c.add("00-Mercadoria para Revenda", "00")
        c.add("01-Matéria-Prima", "01")
        c.add("02-Embalagem", "02")
        c.add("03-Produto em Processo", "03")
        c.add("04-Produto Acabado", "04")
        c.add("05-Subproduto", "05")
        c.add("06-Produto Intermediário", "06")
        c.add("07-Material de Uso e Consumo", "07")
        c.add("08-Ativo Imobilizado", "08")
        c.add("09-Serviços", "09")
        c.add("10-OUTROS INSUMOS", "10")
        c.add("99-OUTRAS", "99")
        c.bind(combo)

    End Sub

    ''' <summary>
    ''' A fixed three-entry list, where each label starts with the one-digit code passed beside it.
    ''' </summary>
    Public Sub PopulaComboIndicadorPropriedade(ByRef combo As System.Windows.Forms.ComboBox)

        combo.Items.Clear()

        Dim c As New ComboItem
        c.add("0-Do informante e em seu poder", "0")
        c.add("1-Do informante em posse de terceiros", "1")
        c.add("2-De terceiros em posse do informante", "2")
        c.bind(combo)

    End Sub

    ''' <summary>
    ''' A fixed two-entry list, where each label starts with the one-digit code passed beside it.
    ''' </summary>
    Public Sub PopulaComboIndicadorApuracaoIPI(ByRef combo As System.Windows.Forms.ComboBox)

        combo.Items.Clear()

        Dim c As New ComboItem
        c.add("0-Mensal", "0")
        c.add("1-Decendial", "1")
        c.bind(combo)

    End Sub

    ''' <summary>
    ''' Unlike PopulaComboNCM, no empty entry is added. Labels read "codigo-descricao" and the
    ''' trimmed codigo is passed alongside. Binding happens only after the reader is closed, so a
    ''' failure while reading leaves the combo cleared and empty.
    ''' </summary>
    Public Sub PopulaComboGeneroItem(ByRef combo As System.Windows.Forms.ComboBox)

        Try
            combo.Items.Clear()

            Dim c As New ComboItem

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select codigo, descricao from GeneroItem"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            Do While RS.Read
                c.add(RS("codigo").ToString.Trim & "-" & RS("descricao").ToString.Trim, RS("codigo").ToString.Trim)
            Loop
            RS.Close()

            c.bind(combo)

        Catch oleEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As System.Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Asks the procedure for the products under an NCM Capitulo and Item and reduces the rows to
    ''' one answer. It returns the row equal to ProdutoReferencialSPED, the only row returned,
    ''' "NAO_TEM" when there are none, or "TEM_MULTIPLOS" when several come back and none match. On
    ''' an error the result is the empty string.
    ''' </summary>
    Public Function RecuperaImpostosMatriz(ByVal ProdutoReferencialSPED As String, ByVal Capitulo As String, ByVal Item As String,
                                           ByVal TipoParaProcedure As String, ByVal CaixaEntrada As String,
                                           ByVal IndAtiv As String, ByVal RegimeEspecialICMS As String,
                                           ByVal RegimeEspecialICMSDePara As String, ByVal RegimeEspecialICMS2 As String,
                                           ByVal RegimeBenefEspICMS As String) As String

        Dim ret As String = ""

        Try
            DB.ConnectionString = ConnectionStringMYGASGER

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim Produto1 As String = ""
            Dim Achei As Integer = 0

            SQL = "exec PrTORROREXRecuperaImpostos2 "
            SQL += "@Tipo = " & Funcoes.aspas(TipoParaProcedure) & ","
            SQL += "@Capitulo = " & Funcoes.aspas(Capitulo) & ","
            SQL += "@Item = " & Funcoes.aspas(Item)
            SQL += ",@RegimeBenefEspICMS = " & Funcoes.aspas(RegimeBenefEspICMS)

            ' The caixa, activity and regime parameters are sent only for types "S" and "V", while
            ' @RegimeBenefEspICMS is sent for every type.
            If TipoParaProcedure = "S" Or TipoParaProcedure = "V" Then
                SQL += ",@IndAtiv = " & Funcoes.aspas(IndAtiv)
                SQL += ",@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += ",@RegimeEspecialICMS = " & Funcoes.aspas(RegimeEspecialICMS)
                SQL += ",@RegimeEspecialICMSDePara = " & Funcoes.aspas(RegimeEspecialICMSDePara)
                SQL += ",@RegimeEspecialICMS2 = " & Funcoes.aspas(RegimeEspecialICMS2)
            End If

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            ' Achei counts the rows until a match sets it to 1 and stops the loop. With rows A and
            ' B and referential B, A sets Achei to 1, then B matches and Produto1 is B. With
            ' referential C, Achei ends at 2, giving "TEM_MULTIPLOS". A single non-matching row A
            ' ends with Achei 1 and returns A.
            Do While RS.Read
                Produto1 = RS("Produto").ToString.Trim
                If RS("Produto").ToString.Trim = ProdutoReferencialSPED Then
                    Achei = 1
                    Exit Do
                End If

                Achei += 1
            Loop
            RS.Close()

            If Achei = 0 Then
                ret = "NAO_TEM"

            ElseIf Achei = 1 Then
                ret = Produto1

            Else
                ret = "TEM_MULTIPLOS"

            End If

        Catch oleEx As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & oleEx.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As System.Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return ret

    End Function

End Class
