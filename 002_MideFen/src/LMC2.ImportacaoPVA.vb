Imports System.Collections.Generic
Imports System.Windows.Forms

Partial Public Class LMC2

    ''' <summary>
    ''' Imports the LMC records of an EFD ICMS/IPI text file (as the PVA writes it) for this inbox and
    ''' month: 1310 and 1320 (with the product and date of their 1300), C171 (with its C100 note and
    ''' C170 item), the pumps, seals and nozzles of 1350/1360/1370, 1600/1601 and, when
    ''' SalvarRegistros is set, the inventory of H005/H010. Each record gets the fields of the records
    ''' above it, as the file nests them. The errors of every save are added to Erros.
    ''' </summary>
    Public Sub ProcessaImportacaoTXTdoPVA(ByVal Tipo As String, ByVal PathArquivo As String, ByVal ConnectionStringDB2 As String, ByVal ConnectionStringDB As String, ByVal ConnectionStringSPED As String,
                                          ByVal TSPED As String, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblStatus As ToolStripLabel, ByRef Erros As String, ByVal SalvarRegistros As Boolean)
        ' Maps each record code to its field names in file order. A line starts with "|", so
        ' Campos(0) is empty, Campos(1) holds the code and field i is read from Campos(i + 2).
        ' Fields beyond the listed names are ignored, and lines with other codes are skipped.
        Dim Layouts As New Dictionary(Of String, String) From {
            {"0150", "COD_PART,NOME,COD_PAIS,CNPJ,CPF"},
            {"C100", "IND_OPER,IND_EMIT,COD_PART,COD_MOD,COD_SIT,SER,NUM_DOC,CHV_NFE,DT_DOC,DT_FECH"},
            {"C170", "NUM_ITEM,COD_ITEM"},
            {"C171", "NUM_TANQUE,QTDE"},
            {"1300", "COD_ITEM,DT_FECH"},
            {"1310", "NUM_TANQUE,ESTQ_ABERTO,VOL_ENTR,VOL_DISP,VOL_SAIDAS,ESTQ_ESCR,VAL_AJ_PERDA,VAL_AJ_GANHO,FECH_FISICO"},
            {"1320", "NUM_BICO,NR_INTERV,MOT_INTERV,NOM_INTERV,CNPJ_INTERV,CPF_INTERV,VAL_FECHA,VAL_ABERT,VOL_AFERI,VOL_VENDAS"},
            {"1350", "SERIE,FABRICANTE,MODELO,TIPO_MEDICAO"},
            {"1360", "NUM_LACRE,DT_APLICACAO"},
            {"1370", "NUM_BICO,COD_ITEM,NUM_TANQUE"},
            {"1600", "COD_PART,TOT_CREDITO,TOT_DEBITO"},
            {"1601", "COD_PART_IP,COD_PART_IT,TOT_VS,TOT_ISS,TOT_OUTROS"},
            {"H005", "DT_INV,VL_INV,MOT_INV"},
            {"H010", "COD_ITEM,UNID,QTD,VL_UNIT,VL_ITEM,IND_PROP,COD_PART,TXT_COMPL,COD_CTA,VL_ITEM_IR"}}
        ' The columns each save reads; DESDOBRA and OBSERVACAO are not in the file and stay empty.
        Dim Tabelas As New Dictionary(Of String, DataTable)
        ' Only codes listed here become rows. The 0150, C100, C170 and 1300 lines just update
        ' Valores, so the rows read after them inherit their fields. MOT_INV in H010 likewise
        ' comes from the preceding H005.
        For Each Tabela As String() In {New String() {"C171", "COD_PART,SER,NUM_DOC,NUM_ITEM,IND_OPER,IND_EMIT,COD_MOD,COD_SIT,NUM_TANQUE,QTDE,DT_FECH,DT_DOC,COD_ITEM"},
                                        New String() {"1310", "COD_ITEM,DT_FECH,NUM_TANQUE,ESTQ_ABERTO,VOL_ENTR,VOL_DISP,VOL_SAIDAS,ESTQ_ESCR,VAL_AJ_PERDA,VAL_AJ_GANHO,FECH_FISICO"},
                                        New String() {"1320", "COD_ITEM,DT_FECH,NUM_TANQUE,NUM_BICO,DESDOBRA,NR_INTERV,MOT_INTERV,NOM_INTERV,CNPJ_INTERV,CPF_INTERV,VAL_FECHA,VAL_ABERT,VOL_AFERI,VOL_VENDAS,OBSERVACAO"},
                                        New String() {"1350", "SERIE,FABRICANTE,MODELO,TIPO_MEDICAO"},
                                        New String() {"1360", "SERIE,NUM_LACRE,DT_APLICACAO"},
                                        New String() {"1370", "SERIE,NUM_BICO,COD_ITEM,NUM_TANQUE"},
                                        New String() {"1600", "COD_PART,TOT_CREDITO,TOT_DEBITO"},
                                        New String() {"1601", "COD_PART_IP,COD_PART_IT,TOT_VS,TOT_ISS,TOT_OUTROS"},
                                        New String() {"H005", "VL_INV,MOT_INV,DT_INV"},
                                        New String() {"H010", "QTD,VL_UNIT,VL_ITEM,VL_ITEM_IR,MOT_INV,COD_ITEM,UNID,IND_PROP,COD_PART,TXT_COMPL,COD_CTA"}}
            Tabelas.Add(Tabela(0), New DataTable(Tabela(0)))
            For Each Coluna As String In Tabela(1).Split(","c)
                Tabelas(Tabela(0)).Columns.Add(Coluna)
            Next
        Next
        ' Valores is never cleared, so each name holds the last value read under that name by any
        ' record. COD_ITEM is written by C170, 1300, 1370 and H010, and whichever of them came
        ' last is the value a later row copies.
        Dim Valores As New Dictionary(Of String, String)
        ' Maps a 0150 participant code to its CNPJ, or to its CPF when the CNPJ field is empty.
        Dim Participantes As New Dictionary(Of String, String)

        Try
            Dim Linhas() As String = System.IO.File.ReadAllLines(PathArquivo, System.Text.Encoding.Default)
            ' The bar is advanced once per line, so it reaches Maximum exactly when the last line
            ' has been read.
            ProgressBar1.Maximum = Linhas.Length
            ProgressBar1.Value = 0
            lblStatus.Text = "Lendo Arquivo: " & PathArquivo
            Application.DoEvents()
            For Each Linha As String In Linhas
                ProgressBar1.Value += 1
                Dim Campos() As String = Linha.Split("|"c)
                ' Blank lines split into fewer than three pieces and are dropped here, as are
                ' codes with no layout.
                If Campos.Length < 3 OrElse Not Layouts.ContainsKey(Campos(1)) Then Continue For
                Dim Nomes() As String = Layouts(Campos(1)).Split(","c)
                For i As Integer = 0 To Nomes.Length - 1
                    Dim Valor As String = IIf(i + 2 < Campos.Length, Campos(i + 2), "")
                    ' Dates come as ddMMyyyy and are kept as the current culture's date text that
                    ' the saves read back with CDate.
                    If Nomes(i).StartsWith("DT_") And Valor.Length = 8 Then
                        ' Characters 5 to 8 give the year, 3 to 4 the month and 1 to 2 the day.
                        ' Values of any other length, including empty ones, are kept as read.
                        Valor = CStr(DateSerial(Val(Mid(Valor, 5, 4)), Val(Mid(Valor, 3, 2)), Val(Mid(Valor, 1, 2))))
                    End If
                    Valores(Nomes(i)) = Valor
                Next
                If Campos(1) = "0150" Then
                    Participantes(Valores("COD_PART")) = IIf(Valores("CNPJ").Length <> 0, Valores("CNPJ"), Valores("CPF"))
                ElseIf Tabelas.ContainsKey(Campos(1)) Then
                    Dim Row As DataRow = Tabelas(Campos(1)).NewRow
                    For Each Coluna As DataColumn In Row.Table.Columns
                        ' A column whose name no record has set yet, such as DESDOBRA or
                        ' OBSERVACAO, gets an empty string.
                        Row(Coluna.ColumnName) = IIf(Valores.ContainsKey(Coluna.ColumnName), Valores(Coluna.ColumnName), "")
                    Next
                    ' C171 finds its note item by the issuer's CNPJ/CPF, which the 0150 of the
                    ' note's participant code holds.
                    If Campos(1) = "C171" AndAlso Participantes.ContainsKey(Row("COD_PART")) Then
                        ' Only 0150 lines already read count. A code not found among them stays in
                        ' COD_PART unchanged.
                        Row("COD_PART") = Participantes(Row("COD_PART"))
                    End If
                    Tabelas(Campos(1)).Rows.Add(Row)
                End If
            Next
        Catch ex As Exception
            ' Any read or parse failure ends the import here, before the save loop, so nothing
            ' from the file is saved.
            Erros &= "Erro ao Ler o Arquivo: " & ex.Message & vbCrLf
            Exit Sub
        End Try

        ' Saving starts only after every line has been read, so each save receives its complete
        ' table at once.
        For Each Registro As String In Tabelas.Keys
            ' A record with no rows gets no save call, so its save routine never runs.
            If Tabelas(Registro).Rows.Count = 0 Then Continue For
            If (Registro = "H005" Or Registro = "H010") And Not SalvarRegistros Then Continue For
            lblStatus.Text = "Salvando Registro " & Registro
            Application.DoEvents()
            Select Case Registro
                Case "C171" : SalvarRegistroC171(Tabelas(Registro), Erros)
                Case "1310" : SalvarRegistroR1310(Tabelas(Registro), "TXT", "frmRFDMonitorLMC", Erros)
                Case "1320" : SalvarRegistroR1320(Tabelas(Registro), "TXT", "frmRFDMonitorLMC", "", Erros)
                Case "1350" : SalvarRegistroTORROREXBombasLMC(Tabelas(Registro), Erros)
                Case "1360" : SalvarRegistroTORROREXLacresLMC(Tabelas(Registro), Erros)
                Case "1370" : SalvarRegistroTORROREXBicosLMC(Tabelas(Registro), Erros)
                Case "1600" : SalvarRegistroR1600(Tabelas(Registro), Erros)
                Case "1601" : SalvarRegistroR1601(Tabelas(Registro), Erros)
                Case "H005" : SalvarRegistroH005(Tabelas(Registro), Erros)
                Case "H010" : SalvarRegistroH010(Tabelas(Registro), Erros)
            End Select
        Next
        ' The status text is cleared, but the progress bar is left at its maximum.
        lblStatus.Text = ""
    End Sub

End Class
