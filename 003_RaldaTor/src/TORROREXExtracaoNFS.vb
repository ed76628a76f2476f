' A Windows form that writes one fixed-width text file of service notes for each selected inbox
' (CNPJ) over a chosen date range and operation type. Load derives CaixaEntradaMatriz, sets the
' operation types and the month range, builds the grid's columns, and fills it through
' MideFen.CaixaEntrada. Checkbox edits are committed at once so the selection counter stays
' current. Extraction loops over the grid, loads a DataSet per checked CNPJ through
' MideFen.RFDNFS, and passes it to ExportaArquivo. ExportaArquivo writes a type-1 header, one
' type-2 record per row and a type-9 trailer with the count and sums.
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports RalvaNia
Imports System.Web.HttpUtility
Imports HtmlAgilityPack
Imports System.Threading
Imports System.Security.Cryptography.Xml
Imports MideFen

Public Class TORROREXExtracaoNFS

    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim Filtro As String = ""
    Public WorkStation As String = ""
    Public NomeCaixaEntrada As String = ""
    Public vUF As String = ""
    Public CaixaEntrada As String = ""
    Public Origem As String = ""
    ''' <summary>
    ''' Holds at most the first eight characters of CaixaEntrada as it stood when the form loaded.
    ''' </summary>
    Dim CaixaEntradaMatriz As String = ""
    Public DiversosConnectionStringDB2 As String = ""
    Public DiversosIDCentralizador As String = ""
    Public DiversosUsuarioLogin As String = ""

    Private Sub frmCertPublico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Mid returns the whole string when it is shorter than eight characters, and an empty
        ' string when CaixaEntrada is empty.
        CaixaEntradaMatriz = Mid(CaixaEntrada, 1, 8)

        cmbTipoOper.Items.Clear()
        cmbTipoOper.Items.Add("0-Serviço Contratado")
        cmbTipoOper.Items.Add("1-Serviço Prestado")
        ' The first character of the chosen text ("0" or "1") is later used as the operation code
        ' for loading, naming the file and choosing the header registration.
        cmbTipoOper.SelectedIndex = 1

        ' The string is converted to a Date by the current culture, so it only means the first of
        ' the month where the day comes before the month.
        txtDe.Value = "01/" & Format(Now, "MM/yyyy")
        ' The first of the next month minus one day gives the last day of the current month,
        ' whether it has 28, 29, 30 or 31 days.
        txtAte.Value = txtDe.Value.AddMonths(1).AddDays(-1)

        FormataGrid(DataGridView1)

        Dim objCaixaEntradas As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        objCaixaEntradas.DB.ConnectionString = My.Settings.ConnectionStringDB
        objCaixaEntradas.PopulaGridCaixaEntradas(DataGridView1, "<todos>", My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas)
        ' Counted after the grid is filled so the label reflects any rows that arrive already
        ' checked.
        ContaCaixasSelecionadas()

    End Sub
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The column Names CNPJ, RazaoSocial and Selecionar are the keys every other method uses to
    ''' read cells, so they must exist before the grid is populated. Columns and widths go to
    ''' DataGridView1 itself while style settings go to dgv; the form passes DataGridView1, so both
    ''' reach the same grid.
    ''' </summary>
    Private Sub FormataGrid(ByRef dgv As DataGridView)

        'Adiciona as colunas
        Dim cCNPJ As New DataGridViewTextBoxColumn()
        cCNPJ.HeaderText = "CNPJ"
        cCNPJ.Name = "CNPJ"
        DataGridView1.Columns.Add(cCNPJ)

        Dim cRazao As New DataGridViewTextBoxColumn()
        cRazao.HeaderText = "Razão Social"
        cRazao.Name = "RazaoSocial"
        DataGridView1.Columns.Add(cRazao)

        Dim cSelecionado As New DataGridViewCheckBoxColumn()
        cSelecionado.HeaderText = "Selecionar"
        cSelecionado.Name = "Selecionar"
        DataGridView1.Columns.Add(cSelecionado)

        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        'formatação dence
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToResizeColumns = True
        dgv.AllowUserToResizeRows = False
        Dim dcs As New DataGridViewCellStyle()
        dcs.BackColor = Color.FromArgb(CInt(CByte(216)), CInt(CByte(228)), CInt(CByte(248)))
        dgv.AlternatingRowsDefaultCellStyle = dcs
        dgv.MultiSelect = False
        dgv.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dgv.RowHeadersVisible = False

        ' Only the Selecionar column stays editable; CNPJ and company name are read-only.
        DataGridView1.Columns("CNPJ").Width = 100
        DataGridView1.Columns("CNPJ").ReadOnly = True

        DataGridView1.Columns("RazaoSocial").Width = 368
        DataGridView1.Columns("RazaoSocial").ReadOnly = True

        DataGridView1.Columns("Selecionar").Width = 90
        DataGridView1.Columns("Selecionar").ReadOnly = False

    End Sub
    ''' <summary>
    ''' A cell that has never been set holds Nothing, which compares as False in this comparison, so
    ''' only rows explicitly checked are counted.
    ''' </summary>
    Private Sub ContaCaixasSelecionadas()
        Try
            Dim selecionadas As Integer = 0
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Selecionar").Value = True Then
                    selecionadas = selecionadas + 1
                End If
            Next
            ' The count is padded to three digits, so seven selected rows show as "007".
            lblNumCaixaEntrada.Text = "Caixas de Entrada selecionadas: " & selecionadas.ToString.PadLeft(3, "0")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A checkbox click normally stays uncommitted until the cell leaves edit mode; committing here
    ''' pushes the new value into the cell so the count changes with the click.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then
            DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        ContaCaixasSelecionadas()
    End Sub
    Private Sub btnExtrair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtrair.Click

        Try

            ' The bar advances once for every row, selected or not, so it reaches its maximum at
            ' the end of the loop.
            progressBar.Maximum = DataGridView1.Rows.Count

            Dim DestinoArquivo As String = ""

            fbd.Description = "Selecione o diretório"
            If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DestinoArquivo = fbd.SelectedPath
            End If
            ' A cancelled dialog leaves the path empty, and nothing is extracted.
            If DestinoArquivo.Length = 0 Then
                MsgBox("Nenhuma Pasta/Diretorio Selecionado para Gerar o Arquivo!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            For vLinha As Integer = 0 To DataGridView1.Rows.Count - 1

                progressBar.Value = progressBar.Value + 1

                ' Unchecked rows and rows whose cell is still Nothing are skipped.
                If DataGridView1.Rows(vLinha).Cells("Selecionar").Value = False Then
                    Continue For
                End If

                ' Overwrites the public CaixaEntrada field with the row's CNPJ; after extraction
                ' it holds the last selected CNPJ.
                CaixaEntrada = DataGridView1.Rows(vLinha).Cells("CNPJ").Value.ToString.Trim

                Dim clsNFS As New MideFen.RFDNFS(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.ConnectionStringDB, CaixaEntrada)

                Dim dtNFTS As New DataSet
                ' The date range is passed as the pickers' display text, not as Date values.
                clsNFS.CarregaNotasGDFELightParaExportar(dtNFTS, cmbTipoOper.Text.Substring(0, 1), txtDe.Text, txtAte.Text)

                ' A CNPJ with no rows gets no folder and no file; Tables(0) must exist, or the
                ' exception ends the whole loop.
                If dtNFTS.Tables(0).Rows.Count > 0 Then
                    ' Each CNPJ gets its own subfolder under the chosen directory.
                    DestinoArquivo = fbd.SelectedPath & "\" & CaixaEntrada & "\"

                    If Not System.IO.Directory.Exists(DestinoArquivo) Then
                        System.IO.Directory.CreateDirectory(DestinoArquivo)
                    End If

                    ' The month is not zero-padded, so type 1 for March gives a name ending
                    ' "_NFTSSP_1_3_" followed by the year and ".txt".
                    DestinoArquivo = DestinoArquivo & CaixaEntrada & "_NFTSSP_" & cmbTipoOper.Text.Substring(0, 1) & "_" & txtDe.Value.Month & "_" & txtDe.Value.Year & ".txt"

                    ' An existing file is removed and the thread waits three seconds before the
                    ' new file is written.
                    If (FileIO.FileSystem.FileExists(DestinoArquivo)) Then
                        FileIO.FileSystem.DeleteFile(DestinoArquivo)
                        Threading.Thread.Sleep(3000)
                    End If

                    ExportaArquivo(DestinoArquivo, dtNFTS, cmbTipoOper.Text.Substring(0, 1))
                End If
            Next
            ' Shown even when no selected row produced a file.
            MsgBox("Salvo com sucesso!", MsgBoxStyle.Exclamation)

        Catch ex As Exception
            ' An error stops the loop at the failing row; files already written for earlier rows
            ' remain on disk.
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "ERROR")
        Finally
            progressBar.Value = 0
        End Try

    End Sub
    ''' <summary>
    ''' Writes the file by appending; dtNFTS must hold at least one row, since the header reads row
    ''' 0, which the caller ensures by checking the row count first.
    ''' </summary>
    Private Sub ExportaArquivo(ByRef _NomeArquivo As String, ByVal dtNFTS As DataSet, ByVal TipoRegistro As String)

        Dim Cabecalho As String = ""

        'Monta cabeçalho'
        Cabecalho = "1"
        Cabecalho += "001"
        ' Operation 0 takes the company's own municipal registration, any other code takes the
        ' participant's, in both cases from the first row only and padded to eight digits.
        If TipoRegistro = "0" Then
            Cabecalho += dtNFTS.Tables(0).Rows(0).Item("InscricaoMunicipal").ToString.Trim.PadLeft(8, "0")
        Else
            Cabecalho += dtNFTS.Tables(0).Rows(0).Item("InscricaoMunicipalPart").ToString.Trim.PadLeft(8, "0")
        End If
        ' The start and end dates are appended exactly as stored, with no fixed width enforced.
        Cabecalho += dtNFTS.Tables(0).Rows(0).Item("DataInicio").ToString.Trim
        Cabecalho += dtNFTS.Tables(0).Rows(0).Item("DataFim").ToString.Trim
        Cabecalho += vbNewLine

        Dim Segmento2 As String = ""
        Dim Rodape As String = ""

        'prepara rodapé
        Dim SomaVL_DOC As Decimal = 0
        Dim SomaVL_DEDUCOES As Decimal = 0
        Dim SomaInss_retVal As Decimal = 0

        ' Deleting first makes the appends below start from an empty file.
        If System.IO.File.Exists(_NomeArquivo) = True Then
            System.IO.File.Delete(_NomeArquivo)
        End If

        'EXPORTA CABEÇALHO
        System.IO.File.AppendAllText(_NomeArquivo, Cabecalho, System.Text.Encoding.Default)

        For i = 0 To dtNFTS.Tables(0).Rows.Count - 1
            Segmento2 = "2"
            ' Padding only lengthens: 123 becomes "00000123", but a value longer than the field is
            ' kept whole and shifts every later field.
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("NUM_DOC").ToString.Trim.PadLeft(8, "0")
            ' The date fills 8 of the 14 characters and the rest are zeros, giving
            ' "yyyyMMdd000000".
            Segmento2 += Format(CType(dtNFTS.Tables(0).Rows(i).Item("DT_DOC"), Date), "yyyyMMdd").ToString.PadRight(14, "0")
            Segmento2 += "".PadRight(8, " ")
            Segmento2 += "RPS".PadRight(5, " ")
            Segmento2 += "".PadRight(5, " ")
            Segmento2 += "".PadRight(12, "0")
            Segmento2 += "".PadRight(8, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("InscricaoMunicipalPart").ToString.Trim.PadLeft(8, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("IndicadorPart").ToString.Trim
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("COD_PART").ToString.Trim.Trim.PadLeft(14, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("razaosocial").ToString.Trim.PadRight(75, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("TipoEnderecoPart").ToString.Trim.PadRight(3, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("EnderecoPart").ToString.Trim.PadRight(50, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("NroPart").ToString.Trim.PadRight(10, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ComplementoPart").ToString.Trim.PadRight(30, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("BairroPart").ToString.Trim.PadRight(30, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("CidadePart").ToString.Trim.PadRight(50, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("UFPart").ToString.Trim.PadRight(2, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("CEPPart").ToString.Trim.PadLeft(8, "0")
            ' PadLeft with spaces right-aligns the e-mail within its 75 characters, unlike the
            ' left-aligned name and address fields.
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("emailPart").ToString.Trim.PadLeft(75, " ")
            Segmento2 += "0"
            Segmento2 += "T"
            Segmento2 += Space(8)
            Segmento2 += "".PadLeft(12, "0")
            Segmento2 += Space(8)
            ' Commas and dots are stripped, so the implied decimal places are whatever the value's
            ' string form carries: "1.234,50" becomes "123450", then "000000000123450".
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("VL_DOC").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("VL_DEDUCOES").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Cod_Servico").ToString.Trim.Replace(".", "").PadLeft(5, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Aliq_ISS").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(4, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ISS_RETVal").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += "0".PadLeft(15, "0")
            ' The retention flag and the taker indicator are written without a fixed width of
            ' their own.
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ISS_RET").ToString.Trim
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("IndicadorTomador").ToString.Trim.PadRight(1, "0")
            ' The taker CNPJ is padded on the right with zeros, while the participant's COD_PART
            ' is padded on the left.
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("CNPJTomador").ToString.Trim.PadRight(14, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("InscricaoMunicipalTomador").ToString.Trim.PadLeft(8, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("IETomador").ToString.Trim.PadLeft(12, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Nome").ToString.Trim.PadRight(75, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("TipoEnderecoTomador").ToString.Trim.PadRight(3, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Endereco").ToString.Trim.PadRight(50, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Nro").ToString.Trim.PadRight(10, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Complemento").ToString.Trim.PadRight(30, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Bairro").ToString.Trim.PadRight(30, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("Cidade").ToString.Trim.PadRight(50, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("UF").ToString.Trim.PadRight(2, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("CEP").ToString.Trim.PadLeft(8, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("email").ToString.Trim.PadLeft(75, " ")
            ' A run of blank fields totalling 159 spaces keeps the following tax values at their
            ' fixed positions.
            Segmento2 += Space(8)
            Segmento2 += Space(15)
            Segmento2 += Space(15)
            Segmento2 += Space(1)
            Segmento2 += Space(14)
            Segmento2 += Space(8)
            Segmento2 += Space(75)
            Segmento2 += Space(15)
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorPIS").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorCOFINS").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorINSS").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorIR").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorCSLL").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("ValorCargaTributaria").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("PercentualCargaTributaria").ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(5, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("FonteCargaTributaria").ToString.Trim.PadRight(10, " ")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("CodigoCEI").ToString.Trim.PadLeft(12, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("MatriculaObra").ToString.Trim.PadLeft(12, "0")
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("MunicipioPrestacao").ToString.Trim.PadLeft(7, "0")
            Segmento2 += Space(30)
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("NumeroEncapsulamento").ToString.Trim.PadLeft(7, "0")
            Segmento2 += Space(161)
            ' Line breaks inside the description become spaces so each record stays on one line;
            ' this last field has no fixed width.
            Segmento2 += dtNFTS.Tables(0).Rows(i).Item("A170_DESCR_COMPL").ToString.Trim.Replace(Chr(13) + Chr(10), " ").Replace(Chr(10), " ")
            Segmento2 += vbNewLine

            'SOMAS PARA RODAPE
            SomaVL_DOC += dtNFTS.Tables(0).Rows(i).Item("VL_DOC")
            SomaVL_DEDUCOES += dtNFTS.Tables(0).Rows(i).Item("VL_DEDUCOES")
            SomaInss_retVal += dtNFTS.Tables(0).Rows(i).Item("ISS_RETVal")

            ' Each record is appended separately, opening and closing the file once per row.
            System.IO.File.AppendAllText(_NomeArquivo, Segmento2, System.Text.Encoding.Default)
        Next

        ' The trailer holds "9", the row count padded to seven digits, then the three sums
        ' formatted like the record values and a zero-filled 15-digit field. Rows of 100,00 and
        ' 50,25 give a VL_DOC sum of 150,25, written as "000000000015025".
        Rodape += "9"
        Rodape += dtNFTS.Tables(0).Rows.Count.ToString.PadLeft(7, "0")
        Rodape += SomaVL_DOC.ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
        Rodape += SomaVL_DEDUCOES.ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
        Rodape += SomaInss_retVal.ToString.Trim.Replace(",", "").Replace(".", "").PadLeft(15, "0")
        Rodape += "0".PadLeft(15, "0")
        Rodape += vbNewLine

        'escreve RODAPE no arquivo
        System.IO.File.AppendAllText(_NomeArquivo, Rodape, System.Text.Encoding.Default)

    End Sub

End Class
