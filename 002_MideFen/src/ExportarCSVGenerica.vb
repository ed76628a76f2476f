Imports System.Text
Imports System.IO

''' <summary>
''' Classe para a geração de um arquivo CSV a partir de um datatable utilizando o String.builder
''' </summary>
''' <remarks></remarks>
Public Class ExportarCSVGenerica

    Public Sub New()
    End Sub
    Public Sub New(txtDelimitador As String, ByVal txtQualificador As String, ByVal temHeaders As Boolean)
        Me.TextoDelimitador = CChar(txtDelimitador)
        Me.TextoQualificadores = CChar(txtQualificador)
        Me.ColunaTemHeaders = temHeaders
    End Sub
    ''' <summary>
    ''' Caractere que delimita as colunas no arquivo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TextoDelimitador() As Char = ";"
    ''' <summary>
    ''' Caractere qualificador de texto, ex: "
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TextoQualificadores() As Char = """"
    ''' <summary>
    ''' Indica se as colunas tem headers.
    ''' </summary>
    ''' <remarks></remarks>

    Public Property ColunaTemHeaders() As Boolean = True
    ''' <summary>
    ''' Função que retorna uma string com o conteúdo do data table
    ''' </summary>
    ''' <param name="tabelaEntrada"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CsvDoDataTable(ByVal tabelaEntrada As System.Data.DataTable) As String
        Try
            Dim CsvBuilder As New System.Text.StringBuilder
            If ColunaTemHeaders Then
                CriaHeader(tabelaEntrada, CsvBuilder)
            End If

            CriaLinhas(tabelaEntrada, CsvBuilder)
            Return (CsvBuilder.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub CriaLinhas(ByVal tabelaEntrada As System.Data.DataTable, ByVal CsvBuilder As StringBuilder)
        Try
            For Each linha As DataRow In tabelaEntrada.Rows
                'Valida se não é para criar a linha no arquivo.
                If Not linha.RowState = DataRowState.Deleted Then
                    Dim contaLinha As Integer = 0
                    For Each coluna As DataColumn In tabelaEntrada.Columns
                        'Pega o valor da coluna
                        Dim valorColuna As String = linha.Item(coluna.ColumnName).ToString.Trim
                        'Formata a coluna data.
                        If valorColuna.Trim.Length = 0 Then
                            valorColuna = " "
                        Else
                            valorColuna = "'" & valorColuna.Trim
                        End If
                        'Trata as aspas duplas.
                        If (tabelaEntrada.Columns.Count - 1) = contaLinha Then
                            'Significa ultima coluna
                            valorColuna = valorColuna.Replace(TextoQualificadores.ToString(), TextoQualificadores.ToString() & TextoQualificadores.ToString())
                            CsvBuilder.Append(TextoQualificadores & valorColuna & TextoQualificadores)
                        Else
                            valorColuna = valorColuna.Replace(TextoQualificadores.ToString(), TextoQualificadores.ToString() & TextoQualificadores.ToString())
                            CsvBuilder.Append(TextoQualificadores & valorColuna & TextoQualificadores)
                            CsvBuilder.Append(TextoDelimitador)
                        End If
                        contaLinha += 1
                    Next
                    CsvBuilder.AppendLine()
                End If

            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub CriaHeader(ByVal tabelaEntrada As System.Data.DataTable, ByVal CsvBuilder As StringBuilder)
        Try
            Dim contaLinha As Integer = 0
            For Each coluna As DataColumn In tabelaEntrada.Columns
                Dim valor As String = coluna.ColumnName.ToString
                valor = valor.Replace(TextoQualificadores.ToString(), TextoQualificadores.ToString() & TextoQualificadores.ToString())
                CsvBuilder.Append(TextoQualificadores & valor & TextoQualificadores)
                If (tabelaEntrada.Columns.Count - 1) = contaLinha Then
                    'Significa ultima coluna
                    CsvBuilder.AppendLine()
                    Exit Sub
                Else
                    CsvBuilder.Append(TextoDelimitador)
                End If
                contaLinha += 1
            Next
            CsvBuilder.AppendLine()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Função faz o salva o data table em um arquivo CSV
    ''' </summary>
    ''' <param name="NomeArquivoCSV"></param>
    ''' <param name="TabelaRegistros"></param>
    ''' <remarks></remarks>

    Public Sub Salvar(ByVal NomeArquivoCSV As String, ByVal TabelaRegistros As System.Data.DataTable)
        'Grava o arquivo remessa
        Using sw As New StreamWriter(NomeArquivoCSV, True, Encoding.GetEncoding("ISO-8859-1"))
            sw.Write(CsvDoDataTable(TabelaRegistros))
        End Using
    End Sub
End Class
