Imports System.Data.OleDb

Partial Public Class frmProduto

    ''' <summary>
    ''' Shows the taxes that SelectRegistroCompleto read into ds: the start dates the product has
    ''' ("dd/MM/yyyy|dd/MM/yyyy") in cmbVigenciaInicio, the federal rows in the main, _1 and _2 tax
    ''' tabs, and the state rows in dtgIEstadual (and dtgIEstadual_SN for Simples Nacional).
    ''' </summary>
    Private Sub CarregaImpostos(ByVal ds As DataSet, ByVal PossiveisVigenciaInicio As String, ByVal LocalPesquisa As String)
        ' An empty or blank list leaves the combo's current items alone. Otherwise each
        ' "|"-separated date becomes one item, so a list of two dates gives two items.
        If PossiveisVigenciaInicio.Trim.Length <> 0 Then
            cmbVigenciaInicio.Items.Clear()
            cmbVigenciaInicio.Items.AddRange(PossiveisVigenciaInicio.Split("|"c))
        End If
        ' Each call fills the controls whose names end in the given suffix. A missing or empty
        ' table leaves that tab's fields holding their previous values.
        CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal"), "")
        CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal1"), "_1")
        CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal2"), "_2")
        ' If ds has no ProdutosSefaz table, the method returns here with the federal fields
        ' already filled, and neither state grid is rebound.
        If Not ds.Tables.Contains("ProdutosSefaz") Then Exit Sub
        dtgIEstadual.DataSource = ds
        dtgIEstadual.DataMember = "ProdutosSefaz"
        FormataDataGridIEstadual(dtgIEstadual)
        ' With regime "S", a second grid shows the state rows after DeParaSimplesNacional has
        ' converted them, while dtgIEstadual keeps the rows as read.
        If RegimeTributario = "S" Then
            ' DataSet.Copy copies both structure and data, so the conversion changes only the copy
            ' and never the rows bound to dtgIEstadual. Nothing in this method hides
            ' dtgIEstadual_SN again when the regime is not "S".
            Dim dSetSefaz As DataSet = ds.Copy
            DeParaSimplesNacional(dSetSefaz, True)
            dtgIEstadual_SN.DataSource = dSetSefaz
            dtgIEstadual_SN.DataMember = "ProdutosSefaz"
            dtgIEstadual_SN.Visible = True
            FormataDataGridIEstadual(dtgIEstadual_SN)
        End If
    End Sub

    ''' <summary>
    ''' Fills the federal tax fields named with Sufixo ("", "_1", "_2") of Tela from the first row
    ''' of Tabela. CST combos are set to the item that starts with the code.
    ''' </summary>
    Friend Shared Sub CarregaImpostosFederais(ByVal Tela As Form, ByVal Tabela As DataTable, ByVal Sufixo As String)
        ' A table that is Nothing or has no rows is ignored, so the form keeps whatever it already
        ' showed.
        If Tabela Is Nothing OrElse Tabela.Rows.Count = 0 Then Exit Sub
        ' Each entry is "control=column", and the control name gets Sufixo appended. For example,
        ' "txtIPI=IPI" with Sufixo "_1" looks for txtIPI_1 and reads column IPI.
        Dim Campos() As String = {"cmbVigenciaInicio=VigenciaInicio", "txtVigenciaFinal=VigenciaFinal", "cmbSITIPI=CSTIpi", "txtIPI=IPI", _
            "txtcEnq=cEnq", "txtValorIPIPauta=ValorIPIPauta", "cmbIndicadorApuracaoIPI=IndicadorApuracaoIPI", "txtLeiIPI=LeiIPI", _
            "cmbSITPIS=CSTPis", "cmbSITPISSaida=CSTPisSaida", "txtLRealPISAliq=LRealPISAliq", "txtLRealPISAliqSaida=LRealPISAliqSaida", _
            "txtLRealPISValor=LRealPISValor", "txtLRealPISMonofasico=LRealPISMonofasico", "txtLPresPISAliq=LPresPISAliq", _
            "txtLPresPISValor=LPresPISValor", "txtLPresPISMonofasico=LPresPISMonofasico", "txtLeiPIS=LeiPIS", "txtNatRecPIS=NatRecPIS", _
            "txtNatRecPisInd=NatRecPIS0", "cmbSITCOFINS=CSTCofins", "cmbSITCOFINSSaida=CSTCofinsSaida", "txtLRealCOFINSAliq=LRealCOFINSAliq", _
            "txtLRealCOFINSAliqSaida=LRealCOFINSAliqSaida", "txtLRealCOFINSValor=LRealCOFINSValor", "txtLRealCOFINSMonofasico=LRealCOFINSMonofasico", _
            "txtLPresCOFINSAliq=LPresCOFINSAliq", "txtLPresCOFINSValor=LPresCOFINSValor", "txtLPresCOFINSMonofasico=LPresCOFINSMonofasico", _
            "txtLeiCOFINS=LeiCOFINS", "txtNatRecCOFINS=NatRecCOFINS", "txtNatRecCofinsInd=NatRecCOFINS0", "txtUnidPISCofins=UnidPISCofins", _
            "txtICMSPauta=ICMSPauta", "txtValorICMSPauta=ValorICMSPauta", "txtLeiICMSPauta=LeiICMSPauta", "txtCSTPisLP=CSTPisLP", _
            "txtCSTPisSaidasLP=CSTPisSaidaLP", "txtCSTCofinsLP=CSTCofinsLP", "txtCSTCofinsSaidasLP=CSTCofinsSaidaLP"}
        ' Only the first row is read; any further rows in Tabela are ignored.
        Dim Linha As DataRow = Tabela.Rows(0)
        For Each Campo As String In Campos
            Dim Nome() As String = Campo.Split("="c)
            ' Passing True makes Find search nested containers such as tab pages and group boxes,
            ' and only the first match is used.
            Dim Achados() As Control = Tela.Controls.Find(Nome(0) & Sufixo, True)
            ' An entry is skipped when its control is not on the form or its column is not in the
            ' table. This lets the same list serve tables and tabs that lack some fields.
            If Achados.Length = 0 OrElse Not Tabela.Columns.Contains(Nome(1)) Then Continue For
            ' A DBNull value turns into an empty string here, so a null column blanks the field.
            Dim Valor As String = Linha(Nome(1)).ToString.Trim
            ' Date columns are written as dd/MM/yyyy, matching the form of the start dates listed
            ' in cmbVigenciaInicio, with no time part.
            If TypeOf Linha(Nome(1)) Is Date Then Valor = Strings.Format(Linha(Nome(1)), "dd/MM/yyyy")
            ' The "cmbSIT" prefix covers the IPI, PIS and COFINS CST combos. FindString picks the
            ' first item whose text starts with the code, for example "50" selects "50 - ...".
            ' When no item matches, it returns -1, which clears the selection.
            If Nome(0).StartsWith("cmbSIT") Then
                CType(Achados(0), ComboBox).SelectedIndex = CType(Achados(0), ComboBox).FindString(Valor)
            ElseIf Nome(0) = "cmbIndicadorApuracaoIPI" Then
                ' This combo is chosen by item value rather than by item text.
                CType(Achados(0), ComboBox).SelectedValue = Valor
            Else
                ' Every other control, cmbVigenciaInicio included, simply gets the text.
                Achados(0).Text = Valor
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the federal taxes of a referential product (PRD) to the referential base (MYGASGER):
    ''' the row of the same product, activity and start date is replaced.
    ''' </summary>
    Private Sub SalvarFederal(ByVal Produto As String, ByVal IndAtivProd As String, ByVal VigenciaInicio As String, ByVal VigenciaFinal As String, _
        ByVal CSTIpi As String, ByVal cEnq As String, ByVal IPI As String, ByVal ValorIPIPauta As String, ByVal IndicadorApuracaoIPI As String, _
        ByVal LeiIPI As String, ByVal CSTPis As String, ByVal CSTPisSaida As String, ByVal LRealPISAliq As String, ByVal LRealPISAliqSaida As String, _
        ByVal LRealPISValor As String, ByVal LRealPISMonofasico As String, ByVal LPresPISAliq As String, ByVal LPresPISValor As String, _
        ByVal LPresPISMonofasico As String, ByVal LeiPIS As String, ByVal NatRecPIS As String, ByVal NatRecPIS0 As String, _
        ByVal CSTCofins As String, ByVal CSTCofinsSaida As String, ByVal LRealCOFINSAliq As String, ByVal LRealCOFINSAliqSaida As String, _
        ByVal LRealCOFINSValor As String, ByVal LRealCOFINSMonofasico As String, ByVal LPresCOFINSAliq As String, ByVal LPresCOFINSValor As String, _
        ByVal LPresCOFINSMonofasico As String, ByVal LeiCOFINS As String, ByVal NatRecCOFINS As String, ByVal NatRecCOFINS0 As String, _
        ByVal UnidPISCofins As String, ByVal ICMSPauta As String, ByVal ValorICMSPauta As String, ByVal LeiICMSPauta As String, _
        ByVal CSTCofinsLP As String, ByVal CSTPisSaidaLP As String, ByVal CSTCofinsSaidaLP As String, ByVal CSTPisLP As String)

        ' The keys become column names in SubstituiLinhaImposto's INSERT, so each key must match a
        ' ProdutosFederal column.
        Dim Valores As New Dictionary(Of String, Object)
        Valores("IndAtivProd") = IndAtivProd
        ' This is a fixed value, and it is also one of the key columns used to delete the row
        ' being replaced.
        Valores("cnpjcpfMandatorio") = "99999999999999"
        Valores("Produto") = Produto
        ' CDate converts using the current culture. Text that is not a date throws before any
        ' connection is opened.
        Valores("VigenciaInicio") = CDate(VigenciaInicio)
        Valores("VigenciaFinal") = CDate(VigenciaFinal)
        ' CST codes keep only their first two characters, so "50 - ..." is stored as "50", and the
        ' IPI indicator keeps one character. The LP CST values further down are stored exactly as
        ' passed.
        Valores("CSTIpi") = Mid(CSTIpi, 1, 2) : Valores("IPI") = MyVal(IPI) : Valores("cEnq") = cEnq
        Valores("ValorIPIPauta") = MyVal(ValorIPIPauta) : Valores("IndicadorApuracaoIPI") = Mid(IndicadorApuracaoIPI, 1, 1) : Valores("LeiIPI") = LeiIPI
        Valores("CSTPis") = Mid(CSTPis, 1, 2) : Valores("CSTPisSaida") = Mid(CSTPisSaida, 1, 2)
        Valores("LRealPISAliq") = MyVal(LRealPISAliq) : Valores("LRealPISAliqSaida") = MyVal(LRealPISAliqSaida)
        Valores("LRealPISValor") = MyVal(LRealPISValor) : Valores("LRealPISMonofasico") = MyVal(LRealPISMonofasico)
        Valores("LPresPISAliq") = MyVal(LPresPISAliq) : Valores("LPresPISValor") = MyVal(LPresPISValor) : Valores("LPresPISMonofasico") = MyVal(LPresPISMonofasico)
        Valores("LeiPIS") = LeiPIS : Valores("NatRecPIS") = NatRecPIS : Valores("NatRecPIS0") = NatRecPIS0
        Valores("CSTCofins") = Mid(CSTCofins, 1, 2) : Valores("CSTCofinsSaida") = Mid(CSTCofinsSaida, 1, 2)
        Valores("LRealCOFINSAliq") = MyVal(LRealCOFINSAliq) : Valores("LRealCOFINSAliqSaida") = MyVal(LRealCOFINSAliqSaida)
        Valores("LRealCOFINSValor") = MyVal(LRealCOFINSValor) : Valores("LRealCOFINSMonofasico") = MyVal(LRealCOFINSMonofasico)
        Valores("LPresCOFINSAliq") = MyVal(LPresCOFINSAliq) : Valores("LPresCOFINSValor") = MyVal(LPresCOFINSValor) : Valores("LPresCOFINSMonofasico") = MyVal(LPresCOFINSMonofasico)
        Valores("LeiCOFINS") = LeiCOFINS : Valores("NatRecCOFINS") = NatRecCOFINS : Valores("NatRecCOFINS0") = NatRecCOFINS0
        Valores("UnidPISCofins") = UnidPISCofins : Valores("ICMSPauta") = MyVal(ICMSPauta) : Valores("ValorICMSPauta") = MyVal(ValorICMSPauta)
        Valores("LeiICMSPauta") = LeiICMSPauta : Valores("CSTPisLP") = CSTPisLP : Valores("CSTPisSaidaLP") = CSTPisSaidaLP
        Valores("CSTCofinsLP") = CSTCofinsLP : Valores("CSTCofinsSaidaLP") = CSTCofinsSaidaLP

        ' The connection is closed by Using even when the delete or insert throws.
        Using Conexao As New OleDbConnection(MySettingsConnectionStringMYGASGER)
            Conexao.Open()
            SubstituiLinhaImposto(Conexao, "ProdutosFederal", Valores)
        End Using
    End Sub

    ''' <summary>
    ''' Writes the state rows of the grid (one per UF) of a referential product to the referential
    ''' base (MYGASGER), replacing the rows of the same product, activity, UF and start date.
    ''' </summary>
    Private Sub SalvarSefaz(ByVal Produto As String, ByVal IndAtivProd As String, ByVal VigenciaInicio As String, ByVal VigenciaFinal As String, _
                            ByVal UF As String, ByVal dtgIEstadual As DataGridView)
        ' A single connection serves every grid row, and each row is replaced on its own.
        Using Conexao As New OleDbConnection(MySettingsConnectionStringMYGASGER)
            Conexao.Open()
            For Each Linha As DataGridViewRow In dtgIEstadual.Rows
                Dim Valores As New Dictionary(Of String, Object)
                For Each Coluna As DataGridViewColumn In dtgIEstadual.Columns
                    ' Only bound columns are copied, keyed by their DataPropertyName. A cell
                    ' holding Nothing is sent as DBNull so the column is stored as null.
                    If Coluna.DataPropertyName.Length <> 0 Then Valores(Coluna.DataPropertyName) = If(Linha.Cells(Coluna.Index).Value, DBNull.Value)
                Next
                ' These values are set after the grid values, so they override any same-named grid
                ' column. This keeps product, activity and dates equal to what the form passed.
                Valores("IndAtivProd") = IndAtivProd
                Valores("cnpjcpfMandatorio") = "99999999999999"
                Valores("Produto") = Produto
                ' A UF column in the grid wins; the UF argument is used only when the grid has
                ' none.
                If Not Valores.ContainsKey("UF") Then Valores("UF") = UF
                Valores("VigenciaInicio") = CDate(VigenciaInicio)
                Valores("VigenciaFinal") = CDate(VigenciaFinal)
                SubstituiLinhaImposto(Conexao, "ProdutosSefaz", Valores)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the row with the key of Valores (mandatory CNPJ, product, activity, start date and,
    ''' for state rows, UF) and inserts Valores as the new row. Values go as parameters.
    ''' </summary>
    Private Shared Sub SubstituiLinhaImposto(ByVal Conexao As OleDbConnection, ByVal Tabela As String, ByVal Valores As Dictionary(Of String, Object))
        ' These keys identify the row to replace. State rows also add UF, so each UF has its own
        ' row.
        Dim Chave As New List(Of String)({"cnpjcpfMandatorio", "Produto", "IndAtivProd", "VigenciaInicio"})
        If Tabela = "ProdutosSefaz" Then Chave.Add("UF")
        ' The key list builds, for example, "DELETE ProdutosFederal WHERE cnpjcpfMandatorio = ?
        ' AND Produto = ? AND IndAtivProd = ? AND VigenciaInicio = ?". OleDb binds "?" by
        ' position, so parameters must be added in Chave order. A key missing from Valores throws
        ' KeyNotFoundException.
        Dim Comando As New OleDbCommand("DELETE " & Tabela & " WHERE " & String.Join(" = ? AND ", Chave.ToArray) & " = ?", Conexao)
        For Each Nome As String In Chave
            Comando.Parameters.AddWithValue(Nome, Valores(Nome))
        Next
        ' The delete runs before the insert, so a save repeated for the same key replaces the row
        ' instead of adding a second one. When no row matches, the delete affects nothing and the
        ' insert adds the row.
        Comando.ExecuteNonQuery()
        ' The column list and the parameter loop both come from this one list, which keeps names
        ' and placeholders in the same order. Three keys give "(a,b,c) VALUES (?,?,?)".
        Dim Colunas As New List(Of String)(Valores.Keys)
        Comando = New OleDbCommand("INSERT " & Tabela & " (" & String.Join(",", Colunas.ToArray) & ") VALUES (" & _
                                   String.Join(",", Colunas.ConvertAll(Function(c) "?").ToArray) & ")", Conexao)
        For Each Nome As String In Colunas
            Comando.Parameters.AddWithValue(Nome, Valores(Nome))
        Next
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Records in the product log a change of the federal referential (nothing when it stayed).
    ''' </summary>
    Private Sub SalvarLOGFederal(ByVal Anterior As String, ByVal Atual As String)
        GravaLOGReferencial("Federal", Anterior, Atual)
    End Sub

    ''' <summary>
    ''' Records in the product log a change of the state referential (nothing when it stayed).
    ''' </summary>
    Private Sub SalvarLOGEstadual(ByVal Anterior As String, ByVal Atual As String)
        GravaLOGReferencial("Estadual", Anterior, Atual)
    End Sub

    Private Sub GravaLOGReferencial(ByVal Esfera As String, ByVal Anterior As String, ByVal Atual As String)
        ' Values compare after trimming, so an unchanged referential, or one that differs only in
        ' surrounding spaces, writes no log entry.
        If Anterior.Trim = Atual.Trim Then Exit Sub
        Dim p As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        p.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        Using Conexao As New OleDbConnection(ConnectionStringSPED)
            Conexao.Open()
            ' The log text takes the form "Referencial Federal: old -> new" (or "Estadual"). It is
            ' written through a command on a fresh SPED connection for the product code and
            ' description currently on the form.
            p.GravarLOGProduto(New OleDbCommand("", Conexao), txtProduto.Text.Trim, txtDescricao.Text.Trim, MySettingsUsuarioLogin, _
                               "Referencial " & Esfera & ": " & Anterior.Trim & " -> " & Atual.Trim, "A", False)
        End Using
    End Sub

End Class
