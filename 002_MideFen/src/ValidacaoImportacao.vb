''' <summary>
''' The checks that the import/export importers of frmImpExp (ProdutosFederal, Participante) share.
''' </summary>
Friend Module ValidacaoImportacao

    ''' <summary>
    ''' False when a column of Tabela is missing from the grid (the structure message, and then no
    ''' row is checked) or when a row has a value longer than its column or a fault that RegraCelula
    ''' (column name, trimmed value) returns as text; each row's faults go into its
    ''' InconsitImp cell.
    ''' </summary>
    Friend Function ValidaGradeImportacao(ByVal DataGridView1 As DataGridView, ByVal Tabela As DataTable, ByVal RegraCelula As Func(Of String, String, String)) As Boolean
        Dim Estrutura As String = ""
        For Each Coluna As DataColumn In Tabela.Columns
            If Not DataGridView1.Columns.Cast(Of DataGridViewColumn).Any(Function(g) g.Name.ToUpper = Coluna.ColumnName.ToUpper) Then
                Estrutura &= vbNewLine & Coluna.ColumnName & " -> não presente na importação"
            End If
        Next
        If Not Estrutura.Trim.Length = 0 Then
            MsgBox("Erro na Estrutura: " & Estrutura)
            Return False
        End If
        If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        Dim Valido As Boolean = True
        For Linha As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim MsgImp As String = ""
            For c As Integer = 0 To DataGridView1.Rows(Linha).Cells.Count - 2
                Dim Nome As String = DataGridView1.Columns(c).Name
                Dim Conteudo As String = DataGridView1.Rows(Linha).Cells(c).Value.ToString.Trim
                If Tabela.Columns.Contains(Nome) AndAlso Conteudo.Length > Tabela.Columns(Nome).MaxLength Then
                    MsgImp &= vbNewLine & "Conteúdo em [" & Nome & "] Maior que " & Tabela.Columns(Nome).MaxLength & " caracteres"
                End If
                MsgImp &= RegraCelula(Nome, Conteudo)
            Next
            DataGridView1.Rows(Linha).Cells("InconsitImp").Value = MsgImp.Trim
            If MsgImp.Trim.Length > 0 Then Valido = False
        Next
        Return Valido
    End Function

End Module
