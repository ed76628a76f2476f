' Two button handlers on this form turn the rows of DataGridView1 into files. The GLANDATA handler
' deletes any same-day copies of four fixed-width ASCII text files in a GLANDATA folder beside the
' executable, then makes one pass over the grid per file, padding each field to a set width with
' NUL characters or zeros. The CSV handler takes the grid's DataSource as a DataSet and passes its
' first table to ExportarCSVGenerica.Salvar, using the path in txtPathPlanilha with its extension
' changed to CSV. Both handlers show a wait cursor and report the result in a message box.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form

#Region "INVENTARIO"

    '*************************************************************************************************
    '*************************************************************************************************

#Region "INVENTARIO SPED"

#End Region

    '*************************************************************************************************
    '*************************************************************************************************

#End Region


#Region "PRODUTOS E SERVIÇOS"

    ''' <summary>
    ''' The guard checks columns, not rows. A grid with columns but no rows gets past it, but then
    ''' none of the four loops runs and no file is created. With no files, sArquivos stays empty and
    ''' no completion message is shown.
    ''' </summary>
    Private Sub btnGLANDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGLANDATA.Click
        If Me.DataGridView1.Columns.Count = 0 Then
            MsgBox("Não existem registros na Grid a serem exportados.", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Exportar dados da Grid para arquivo padrão GLANDATA ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The output folder sits under the application's base directory and is created the first
        ' time it is needed.
        Dim vpath As String = System.AppDomain.CurrentDomain.BaseDirectory & "GLANDATA\"
        If Not Directory.Exists(vpath) Then Directory.CreateDirectory(vpath)

        ' vArquivo is only a prefix: CaixaEntrada, an underscore, eight date digits and another
        ' underscore. Each file name is appended to it, so one export day gives names such as
        ' prefix + "Produto.txt".
        Dim vArquivo As String = vpath & Me.CaixaEntrada & "_" & Format(Now(), "yyyyMMdd_")
        Dim vArquivoProdutos As String = "Produto.txt"
        Dim vArquivoInventario As String = "Inventario.txt"
        Dim vArquivoTipoEstoque As String = "TipoEstoque.txt"
        Dim vArquivoFamilia As String = "Familia.txt"

        Dim sLinha As String = ""
        Dim primeirolinha As Boolean = False

        ' Every write below appends, so same-day files are removed first. Otherwise a second
        ' export on the same day would add to the earlier files. Any failed delete aborts before
        ' anything is written.
        Try
            If File.Exists(vArquivo & vArquivoProdutos) Then File.Delete(vArquivo & vArquivoProdutos)

            If File.Exists(vArquivo & vArquivoInventario) Then File.Delete(vArquivo & vArquivoInventario)

            If File.Exists(vArquivo & vArquivoTipoEstoque) Then File.Delete(vArquivo & vArquivoTipoEstoque)

            If File.Exists(vArquivo & vArquivoFamilia) Then File.Delete(vArquivo & vArquivoFamilia)

        Catch ex As Exception
            MsgBox("Erro ao excluir o arquivo ( " & vArquivo & " ). Verifique se o mesmo não se encontra aberto por outro programa/aplicativo", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Me.ProgressBar1.Visible = True
        ' Each pass sets Value to row indexes 0 through Rows.Count-1, so that is the Maximum.
        ' Math.Max keeps it at 0 for an empty grid instead of -1. The same bar is reused by all
        ' four passes and restarts at 0 for each.
        Me.ProgressBar1.Maximum = Math.Max(0, Me.DataGridView1.Rows.Count - 1)

        For li As Integer = 0 To Me.DataGridView1.Rows.Count - 1

            Me.ProgressBar1.Value = li
            ' DoEvents lets the progress bar repaint and the window respond during long exports,
            ' but it also lets other UI events run while the export is in progress.
            Application.DoEvents()

            ' The flag makes three empty CRLF lines appear before the first record. It is reset
            ' before each pass, so every file begins with them.
            If primeirolinha = False Then
                File.AppendAllText(vArquivo & vArquivoProdutos, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoProdutos, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoProdutos, vbCrLf, System.Text.Encoding.ASCII)
                primeirolinha = True
            End If

            sLinha = ""
            ' DBNull values give an empty string here, so the field ends up entirely NUL padding.
            sLinha &= Me.DataGridView1.Rows(li).Cells("Produto").Value.ToString().Trim().PadRight(60, Chr(0)) 'CODIGO PRODUTO
            sLinha &= Me.DataGridView1.Rows(li).Cells("Descricao").Value.ToString().Trim().PadRight(150, Chr(0)) 'DESCRICAO PRODUTO
            sLinha &= Me.DataGridView1.Rows(li).Cells("UnidadeEstoque").Value.ToString().Trim().PadRight(2, Chr(0)) 'UNIDADE ESTOQUE
            sLinha &= "".PadRight(8, Chr(0)) 'CODIGO ANTIGO
            sLinha &= Me.DataGridView1.Rows(li).Cells("ProdutoReferencialSPED").Value.ToString().Trim().PadRight(8, Chr(0)) 'CODIGO PRODUTO B.B. P/SPED 
            sLinha &= "".PadRight(8, Chr(0)) 'CODIGO FAMILIA CONFORME ARQUIVO GLANDATA.TXT (TABELA TRIBUTARIA)
            sLinha &= "".PadRight(11, Chr(0)) 'AREA LIVRE
            sLinha &= Me.DataGridView1.Rows(li).Cells("TipoItem").Value.ToString().Trim().PadRight(2, Chr(0)) 'TIPO DE ITEM
            sLinha &= Me.DataGridView1.Rows(li).Cells("GeneroItem").Value.ToString().Trim().PadRight(2, Chr(0)) 'GENERO DO ITEM
            sLinha &= Me.DataGridView1.Rows(li).Cells("OrigemMercadoria").Value.ToString().Trim().PadRight(1, Chr(0)) 'ORIGEM DA MERCADORIA
            sLinha &= Me.DataGridView1.Rows(li).Cells("CST").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T.
            sLinha &= "".PadRight(4, Chr(0)) 'CONSTRATO, ACORDO, CONVENIO (CODIGO)
            ' The entry-side origin and CST fields repeat the same OrigemMercadoria and CST cells
            ' used for the exit-side fields above.
            sLinha &= Me.DataGridView1.Rows(li).Cells("OrigemMercadoria").Value.ToString().Trim().PadRight(1, Chr(0)) 'ORIGEM MERCADORIA DE ENTRADA
            sLinha &= Me.DataGridView1.Rows(li).Cells("CST").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T. DE ENTRADA
            sLinha &= "".PadRight(1, Chr(0)) 'FLAG PERFIL ESTADUAL
            ' Numeric amount fields are filled with the digit zero, while unused text fields get
            ' NUL characters.
            sLinha &= "".PadLeft(15, "0"c) 'ALIQUOTA AUTONOMA DE ENTRADA
            sLinha &= "".PadLeft(15, "0"c) 'ALIQUOTA AUTONOMA DE SAIDA
            sLinha &= "".PadRight(1, Chr(0)) 'FLAG NFC
            sLinha &= "".PadRight(3, Chr(0)) 'AREA LIVRE
            sLinha &= Me.DataGridView1.Rows(li).Cells("CSTPisSaida").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T. PIS SAIDA
            sLinha &= Me.DataGridView1.Rows(li).Cells("NatRecPIS").Value.ToString().Trim().PadRight(3, Chr(0)) 'NAT.REC.PIS
            sLinha &= Me.DataGridView1.Rows(li).Cells("CSTCofinsSaida").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T. COFINS SAIDA
            sLinha &= Me.DataGridView1.Rows(li).Cells("NatRecCOFINS").Value.ToString().Trim().PadRight(3, Chr(0)) 'NAT.REC.COFINS
            sLinha &= "".PadRight(1, Chr(0)) 'ITEM SUJEITO A RETENÇÃO "S/N"
            sLinha &= "".PadLeft(15, "0"c) 'DESCONTO PARA BASE PIS
            sLinha &= "".PadLeft(15, "0"c) 'DESCONTO PARA BASE COFINS
            sLinha &= "".PadLeft(15, "0"c) 'DESCONTO ADICIONAL PIS
            sLinha &= "".PadLeft(15, "0"c) 'DESCONTO ADICIONAL COFINS
            sLinha &= Me.DataGridView1.Rows(li).Cells("CSTPis").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T. PIS ENTRADA
            sLinha &= Me.DataGridView1.Rows(li).Cells("CSTCofins").Value.ToString().Trim().PadRight(2, Chr(0)) 'C.S.T. COFINS ENTRADA
            sLinha &= "".PadRight(3, Chr(0)) 'AREA LIVRE GERAL
            ' Each record is written with its own AppendAllText call, which opens and closes the
            ' file for every row. With ASCII encoding, characters outside 7-bit ASCII, such as
            ' accented letters in the description, are written as '?'.
            File.AppendAllText(vArquivo & vArquivoProdutos, sLinha & vbCrLf, System.Text.Encoding.ASCII)

        Next

        primeirolinha = False

        ' Inventory pass: only the product code, ledger account and CNPJ/CPF come from the grid.
        ' Each record is 60+8+15+15+8+1+20+14 = 141 characters when values fit their widths.
        For li As Integer = 0 To Me.DataGridView1.Rows.Count - 1

            Me.ProgressBar1.Value = li
            Application.DoEvents()

            If primeirolinha = False Then
                File.AppendAllText(vArquivo & vArquivoInventario, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoInventario, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoInventario, vbCrLf, System.Text.Encoding.ASCII)
                primeirolinha = True
            End If

            sLinha = ""
            sLinha &= Me.DataGridView1.Rows(li).Cells("Produto").Value.ToString().Trim().PadRight(60, Chr(0)) 'CODIGO PRODUTO
            sLinha &= "".PadRight(8, Chr(0)) 'DATA MOVIMENTO
            ' These quantity fields use PadLeft with NUL characters, unlike the zero-filled
            ' amounts in the product file. Since the source is empty, the result is 15 NUL
            ' characters either way.
            sLinha &= "".PadLeft(15, Chr(0)) 'QTDE DO TIPO DE ESTOQUE
            sLinha &= "".PadLeft(15, Chr(0)) 'L.M.C.
            sLinha &= "".PadRight(8, Chr(0)) 'C.F.O.P.
            sLinha &= "".PadRight(1, Chr(0)) 'ITEM SUJEITO A RETENÇÃO (S/N)
            sLinha &= Me.DataGridView1.Rows(li).Cells("ContaContabil").Value.ToString().Trim().PadRight(20, Chr(0)) 'CONTA CONTABIL
            sLinha &= Me.DataGridView1.Rows(li).Cells("CnpjCpfPropriedade").Value.ToString().Trim().PadRight(14, Chr(0)) 'CNPJ/CPF PROPRIEDADE

            File.AppendAllText(vArquivo & vArquivoInventario, sLinha & vbCrLf, System.Text.Encoding.ASCII)

        Next

        primeirolinha = False

        ' No grid data goes into this file. Each grid row only produces one 158-character line of
        ' NUL characters (8+150), so the file's line count matches the grid.
        For li As Integer = 0 To Me.DataGridView1.Rows.Count - 1

            Me.ProgressBar1.Value = li
            Application.DoEvents()

            If primeirolinha = False Then
                File.AppendAllText(vArquivo & vArquivoTipoEstoque, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoTipoEstoque, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoTipoEstoque, vbCrLf, System.Text.Encoding.ASCII)
                primeirolinha = True
            End If

            sLinha = ""
            sLinha &= "".PadRight(8, Chr(0)) 'DATA MOVIMENTO
            sLinha &= "".PadRight(150, Chr(0)) 'CONTA CONTABIL

            File.AppendAllText(vArquivo & vArquivoTipoEstoque, sLinha & vbCrLf, System.Text.Encoding.ASCII)

        Next

        primeirolinha = False

        ' Same layout as the stock-type file: one 158-character NUL line per grid row.
        For li As Integer = 0 To Me.DataGridView1.Rows.Count - 1

            Me.ProgressBar1.Value = li
            Application.DoEvents()

            If primeirolinha = False Then
                File.AppendAllText(vArquivo & vArquivoFamilia, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoFamilia, vbCrLf, System.Text.Encoding.ASCII)
                File.AppendAllText(vArquivo & vArquivoFamilia, vbCrLf, System.Text.Encoding.ASCII)
                primeirolinha = True
            End If

            sLinha = ""
            sLinha &= "".PadRight(8, Chr(0)) 'DATA MOVIMENTO
            sLinha &= "".PadRight(150, Chr(0)) 'CONTA CONTABIL

            File.AppendAllText(vArquivo & vArquivoFamilia, sLinha & vbCrLf, System.Text.Encoding.ASCII)

        Next

        ' The list is built from the files that actually exist after the passes. With all four
        ' present, it reads "Produto.txt, Inventario.txt, TipoEstoque.txt, Familia.txt" once the
        ' trailing ", " is cut off below.
        Dim sArquivos As String = ""

        If System.IO.File.Exists(vArquivo & vArquivoProdutos) Then sArquivos &= "Produto.txt, "
        If System.IO.File.Exists(vArquivo & vArquivoInventario) Then sArquivos &= "Inventario.txt, "
        If System.IO.File.Exists(vArquivo & vArquivoTipoEstoque) Then sArquivos &= "TipoEstoque.txt, "
        If System.IO.File.Exists(vArquivo & vArquivoFamilia) Then sArquivos &= "Familia.txt, "

        If sArquivos.Length > 0 Then sArquivos = Mid(sArquivos, 1, sArquivos.Length - 2)

        Me.Cursor = Cursors.Default

        If sArquivos.Length > 0 Then
            MsgBox("Arquivo(s)" & sArquivos & " criados com sucesso em: " & vpath)
        End If

    End Sub

#End Region


#Region "CSV GENERICO"

    ''' <summary>
    ''' Generic CSV export of whatever table is bound to the grid.
    ''' </summary>
    Private Sub btnExportarCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarCSV.Click

        If Me.DataGridView1.Columns.Count = 0 Then
            MsgBox("Não Existem Registros Na GRID Para Serem Exportados", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & "Exportar Agora?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim ds As New DataSet

            ' The new DataSet is immediately replaced by the grid's DataSource. If DataSource is
            ' Nothing or is not a DataSet, this line or the next use of ds throws, and the Catch
            ' reports that the sheet was not saved.
            ds = DataGridView1.DataSource

            ' ChangeExtension swaps the extension, so "plan.xlsx" becomes "plan.CSV" and a path
            ' with no extension gets ".CSV" added. The new path is written back to the textbox, so
            ' the user sees where the file went.
            txtPathPlanilha.Text = System.IO.Path.ChangeExtension(txtPathPlanilha.Text, "CSV")

            Dim csv As New ExportarCSVGenerica

            ' Only the DataSet's first table is exported.
            csv.Salvar(txtPathPlanilha.Text, ds.Tables(0))

            Me.Cursor = Cursors.Default
            MsgBox("Planilha Salva com Sucesso em: " & txtPathPlanilha.Text, MsgBoxStyle.Information)
        Catch ex As Exception
            ' The exception detail is discarded; only the cursor is restored and a generic failure
            ' message is shown.
            Me.Cursor = Cursors.Default
            MsgBox("Planilha Não Foi Salva.", MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub

#End Region

End Class
