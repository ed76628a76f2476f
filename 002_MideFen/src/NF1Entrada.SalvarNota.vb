Imports System.Data.OleDb

Imports Excel = Microsoft.Office.Interop.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

Partial Public Class NF1Entrada

    '_____________________________________________________________________________________________________________
    Public Sub SalvarNotaGeral(ByVal Acao As String, ByRef DataGridItens As DataGridView, ByRef NFP As Boolean, Optional ByVal VIEWNotas As String = "0", Optional ByRef strMailTo As String = "", Optional ByRef DataEntradaSaida2 As String = "")

        ' Runs the whole save in a fixed order: it checks for duplicates and SPED imports, ensures
        ' the competence period exists and is open, validates the header and items, then writes
        ' the header and replaces the items inside one transaction. Three conditions (duplicate
        ' note, SPED-imported note, closed competence) e-mail a report to strMailTo. The SPED case
        ' then throws; the other two leave through Exit Sub without raising anything, so the
        ' caller sees no error. Acao "I" inserts a new note and "A" updates the row found by the
        ' previous key values.
        Try

            'Verifica se Conexao está aberta
            If DB.State = ConnectionState.Closed Then
                ' The pre-transaction queries below run on cmd, so the shared connection must be
                ' open before the first ExecuteReader.
                DB.Open()
            End If

            ' Only competencia and texto are assigned below; texto collects the e-mail body for
            ' whichever check fails.
            Dim inicio, competencia, motivo, texto As String

            Dim Ano, Mes As String
            Ano = ""
            Mes = ""
            texto = ""

            ' Ano and Mes are filled only when a date is supplied, and they drive both the e-mail
            ' text and the competence lookup. With no date they keep their initial values.
            If DataEntradaSaida2.Trim <> "" Then

                ' CType converts with the current culture, so a string such as "15/03/2024" parses
                ' as day/month only under a culture that reads day first.
                Dim dtEntradaSaida As DateTime = CType(DataEntradaSaida2, Date)

                ' Year and Month are Integers assigned to Strings, so March becomes "3", not "03".
                ' The competence table is queried and filled with these exact unpadded strings.
                Ano = dtEntradaSaida.Year

                Mes = dtEntradaSaida.Month

            End If
            ' And binds tighter than Or, so this block runs for every insert, for an update that
            ' changes the number, and whenever Serie or CNPJCPFEmitente differs from its previous
            ' value, whatever Acao is. Its purpose is to stop a new or renumbered key from
            ' colliding with an existing note.
            If Acao = "I" Or (Acao = "A" And Val(Numero) <> Val(NumeroAnterior)) Or Serie <> SerieAnterior Or CNPJCPFEmitente <> CNPJCPFEmitenteAnterior Then

                Dim DataEntrada, Status As String
                DataEntrada = ""
                Status = ""

                ' Looks up the note by the new key. Numero is compared as a number through Val, so
                ' "00123" and "123" match the same row.
                SQL = " select DataEmissao, ChaveAcessoNFE from RFDNota1 with (nolock)"
                SQL &= " where CaixaEntrada = " & aspas(CaixaEntrada)
                SQL &= " and Numero  = " & Val(Numero.Trim)
                SQL &= " and Serie     = " & aspas(Serie.Trim)
                SQL &= " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitente.Trim)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' At most one row is read. Any row found leaves DataEntrada non-empty, which is
                ' the signal used below that the key is already taken.
                If RS.Read Then
                    DataEntrada = Format(CDate(RS("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                    Status = RS("ChaveAcessoNFE").ToString.Trim
                End If
                ' The reader must be closed before cmd can run another command on the same
                ' connection.
                RS.Close()
                ' A duplicate key is reported by e-mail only, and the sub returns without an
                ' exception and without writing anything.
                If DataEntrada.Trim <> "" Then
                    texto = "Ocorreram os Seguintes Erros na Sincronização de Notas Manuais Externo: " & vbCrLf
                    texto &= " Caixa de Entrada: " & CaixaEntrada.Trim & vbCrLf
                    texto &= " Número da Nota: " & Numero.Trim & vbCrLf
                    texto &= " Pedíodo de :" & Mes & "/" & Ano & vbCrLf
                    texto &= " Motivo: Nota Fiscal ENCONTRADA na base." & vbCrLf
                    texto &= " Data/Hora Alteração: " & Now & vbCrLf

                    ' The recipient comes from the optional strMailTo parameter. The subject is
                    ' the same for all three failure reports in this method.
                    Call Funcoes.EnviaEmail("", 0, "", "", 1, "", "monitor@remetente.example", strMailTo, "", "", "Erro Sinc Notas Manuais Externo", texto, "", "", False)

                    Exit Sub
                End If

                ' The object is created and then discarded, and the two locals are reset. Nothing
                ' after this point reads them.
                Dim SPED As New TSPED
                DataEntrada = ""
                Status = ""
            End If

            ' An update is refused once the note has been imported into SPED, meaning
            ' DataHoraImpSPED holds a value. This check uses the new key values, not the previous
            ' ones.
            If Acao = "A" Then

                Dim DataImportacao As String

                DataImportacao = ""

                SQL = "select DataHoraImpSPED from RFDNota1 with (nolock)"
                SQL &= " where CaixaEntrada = " & aspas(CaixaEntrada)
                SQL &= " and Numero  = " & Val(Numero.Trim)
                SQL &= " and Serie     = " & aspas(Serie.Trim)
                SQL &= " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitente.Trim)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' If no row is found or the column is null, DataImportacao stays empty and the
                ' update continues.
                If RS.Read() Then
                    DataImportacao = RS("DataHoraImpSPED").ToString.Trim
                End If
                RS.Close()

                If DataImportacao.Trim <> "" Then

                    texto = "Ocorreram os Seguintes Erros na Sincronização de Notas Manuais Externo: " & vbCrLf
                    texto &= " Caixa de Entrada: " & CaixaEntrada.Trim & vbCrLf
                    texto &= " Número da Nota: " & Numero.Trim & vbCrLf
                    texto &= " Pedíodo de :" & Mes & "/" & Ano & vbCrLf
                    texto &= " Motivo: Nota já se encontra Importada no SPED, Favor Excluir a Mesma Para Dar Continuação na Alteração." & vbCrLf
                    texto &= " Data/Hora Alteração: " & Now & vbCrLf

                    ' Unlike the duplicate case, this path both e-mails and throws. The exception
                    ' reaches the generic Catch below, which prefixes "Mensagem do Processamento:
                    ' ".
                    Call Funcoes.EnviaEmail("", 0, "", "", 1, "", "monitor@remetente.example", strMailTo, "", "", "Erro Sinc Notas Manuais Externo", texto, "", "", False)

                    ' DataImportacao is reparsed as a date only to show it as dd/MM/yyyy in the
                    ' message.
                    Throw New Exception("Nota Fiscal Importada para o SPED em: " & Format(CType(DataImportacao, Date), "dd/MM/yyyy") & vbCrLf & "Para Efetuar Alterações é necessário que se faça a Exclusão da mesma no SPED.")

                End If

            End If


            'Analise da Competencia Existente ou não
            Do
                ' The competence for the period (Ano, Mes, CaixaEntrada) is read first; the loop
                ' exists to create it when it is missing and then read it back.
                SQL = "SELECT Status FROM RFDGadGetCompetencia"
                SQL += " WHERE Ano =" & aspas(Ano)
                SQL += " AND   Mes = " & aspas(Mes)
                SQL += " AND CaixaEntrada = " & aspas(Me.CaixaEntrada)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' Set before each read, so the value stays "F" only while no row has been found.
                ' It is replaced as soon as a row is read.
                competencia = "F"
                If RS.Read Then
                    competencia = RS("Status").ToString.Trim
                    ' Leaving here keeps the reader open; it is closed right after the loop.
                    Exit Do
                End If
                ' Reached only when no competence row exists, so the reader is closed before the
                ' insert.
                RS.Close()
                'Inserindo Competencia Manualmente
                SQL = "insert RFDGadGetCompetencia (CaixaEntrada, Ano, Mes, Status ) values ("
                SQL &= aspas(Me.CaixaEntrada) & ","
                SQL &= aspas(Ano) & ","
                SQL &= aspas(Mes) & ","
                SQL &= aspas("A") & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Loop
            ' Closes the reader that was still open when Exit Do left the loop.
            RS.Close()
            ' A competence stored as "F" blocks the save. As with the duplicate case, it sends an
            ' e-mail and exits without an exception.
            If competencia.Trim = "F" Then
                texto = "Ocorreram os Seguintes Erros na Sincronização de Notas Manuais Externo: " & vbCrLf
                texto &= " Caixa de Entrada: " & CaixaEntrada.Trim & vbCrLf
                texto &= " Número da Nota: " & Numero.Trim & vbCrLf
                texto &= " Pedíodo de :" & Mes & "/" & Ano & vbCrLf
                texto &= " Motivo: A Competência se encontra Fechada, favor reabri-lá para continuar a alteração da Nota." & vbCrLf
                texto &= " Data/Hora Alteração: " & Now & vbCrLf

                Call Funcoes.EnviaEmail("", 0, "", "", 1, "", "monitor@remetente.example", strMailTo, "", "", "Erro Sinc Notas Manuais Externo", texto, "", "", False)

                Exit Sub
            End If

            ' Called before the transaction begins, so anything it reads or writes is not part of
            ' the rollback.
            SelectParticipante()

            'Verifica se Conexao está aberta
            If DB.State = ConnectionState.Closed Then
                ' BeginTransaction needs an open connection, so the state is checked again here.
                DB.Open()
            End If


            ' From here on every command on cmd is enlisted in objTran. Any exception up to the
            ' commit undoes the header and item changes together.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            Dim msg, num_nota, cfop_serv, estado_caixa_entrada As String
            'Select 
            msg = ""
            num_nota = ""
            ' The caixa de entrada UF is fetched once and passed to the item validation below.
            estado_caixa_entrada = SelectCaixaEntradaUF(msg)

            'Consistencias 
            msg = ""
            ' A ComboBox that is not placed on a form has no BindingContext of its own. Assigning
            ' a new one lets list binding populate it, so the header validation can use the UF
            ' list.
            Dim cmbUF As New ComboBox With {.BindingContext = New BindingContext}
            Funcoes.CriaComboUF(cmbUF, False)
            ' Each validation returns its messages joined by "|" with a trailing "|". An empty
            ' result from both means the note is valid.
            msg &= ConsistenciasHeaderGeral(cmbUF)
            msg &= ConsistenciasItensGeral(DataGridItens, estado_caixa_entrada, VIEWNotas)

            If msg.Trim.Length <> 0 Then
                ' Drops the trailing "|" before splitting. For example, "CFOP inválido|NCM vazio|"
                ' becomes two lines, each ending in vbCrLf.
                msg = msg.Substring(0, msg.Length - 1)
                Dim msg_lines As String = ""

                For Each line As String In msg.Split("|")
                    msg_lines += line + vbCrLf
                Next
                ' The exception is raised inside the open transaction, and the generic Catch rolls
                ' it back.
                Throw New Exception(msg_lines)

            End If


            ' The column list and the value list must stay in the same order and length. Adding a
            ' column means adding its value at the matching position.
            If Acao = "I" Then

                'Insert
                SQL = "insert into RFDNota1 ("
                SQL &= "CaixaEntrada,"
                SQL &= "CNPJCPFEmitente,"
                SQL &= "Serie,"
                SQL &= "Numero,"
                SQL &= "DataEmissao,"
                SQL &= "DataEntradaSaida,"
                SQL &= "DataEntradaSaidaApuracao,"
                SQL &= "TipoEntrada,"
                SQL &= "TipoSaida,"
                SQL &= "NaturezaOperacao,"
                SQL &= "ModeloDocumento,"
                SQL &= "CFOP,"
                SQL &= "IESubst,"
                SQL &= "ComandoNFP,"
                SQL &= "MotivoCancelamento,"
                SQL &= "CnpjCpf,"
                SQL &= "RazaoSocial,"
                SQL &= "Endereco,"
                SQL &= "Nro,"
                SQL &= "Bairro,"
                SQL &= "Cidade,"
                SQL &= "UF,"
                SQL &= "CEP,"
                SQL &= "IE,"
                SQL &= "BaseICMS,"
                SQL &= "ValorICMS,"
                SQL &= "BaseICMSSubs,"
                SQL &= "ValorICMSSubs,"
                SQL &= "TotalProduto,"
                SQL &= "ValorFrete,"
                SQL &= "ValorSeguro,"
                SQL &= "ValorOutras,"
                SQL &= "Desconto,"
                SQL &= "TotalIPI,"
                SQL &= "ValorTotal,"
                SQL &= "ValorTotalManual,"
                SQL &= "TotalServicos,"
                SQL &= "ISS,"
                SQL &= "ValorISS,"
                SQL &= "EmitenteTransp,"
                SQL &= "DestinatarioTransp,"
                SQL &= "TerceirosTransp,"
                SQL &= "SemFreteTransp,"
                SQL &= "CondicaoPagto,"
                SQL &= "Suframa,"
                SQL &= "Transportador,"
                SQL &= "EnderecoTransp,"
                SQL &= "UFTransp,"
                SQL &= "PlacaTransp,"
                SQL &= "ANTTPlaca,"
                SQL &= "UFPlaca,"
                SQL &= "CGCTransp,"
                SQL &= "IETransp,"
                SQL &= "CidadeTransp,"
                SQL &= "QtdeVolume,"
                SQL &= "NumeroVolume,"
                SQL &= "EspecieVolume,"
                SQL &= "PesoLiquido,"
                SQL &= "PesoBruto,"
                SQL &= "MarcaVolume,"
                SQL &= "ObsFisco,"
                SQL &= "CodObsFisco,"
                SQL &= "ObsContribuinte,"
                SQL &= "CodigoCidade,"
                SQL &= "Complemento,"
                SQL &= "Telefone,"
                SQL &= "IndicadorPagto,"
                SQL &= "CodigoPais,"
                SQL &= "Pais,"
                SQL &= "BaseIRRF,"
                SQL &= "ValorRetidoIRRF,"
                SQL &= "ValorRetidoPIS,"
                SQL &= "ValorRetidoCOFINS,"
                SQL &= "ValorRetidoCSLL,"
                SQL &= "BaseRetidoPrev,"
                SQL &= "ValorRetidoPrev,"
                SQL &= "TotalPIS,"
                SQL &= "TotalCOFINS,"
                SQL &= "TotalPISServicos,"
                SQL &= "TotalCOFINSServicos,"
                SQL &= "LogAlteracao,"
                SQL &= "COD_CONS,"
                SQL &= "faturas,"
                SQL &= "Status"

                SQL &= ") values ("
                SQL &= aspas(CaixaEntrada) & ","

                ' For an incoming note the emitter's CNPJ/CPF is stored. For an outgoing note the
                ' caixa de entrada itself is stored as the emitter.
                If TipoEntrada Then
                    SQL &= aspas(CNPJCPFEmitente) & ","
                ElseIf TipoSaida Then
                    SQL &= aspas(CaixaEntrada) & ","
                End If

                SQL &= aspas(Serie.Trim) & ","
                SQL &= Val(Numero.Trim) & ","
                ' Dates are written as "yyyy/MM/dd" strings after CDate parses the form value with
                ' the current culture.
                SQL &= aspas(Format(CDate(DataEmissao), "yyyy/MM/dd")) & ","
                ' An entry or exit date is written as NULL when it is blank or holds only mask
                ' characters. For example, "__/__/____" is left with nothing after "/" and "_" are
                ' removed.
                If (Len(Trim(DataEntradaSaida)) <> 0) And (Not (DataEntradaSaida.Replace("/", "").Replace("_", "").Trim.Length = 0)) Then
                    SQL &= aspas(Format(CDate(DataEntradaSaida), "yyyy/MM/dd")) & ","
                Else
                    SQL &= "NULL,"
                End If

                If (Len(Trim(DataEntradaSaidaApuracao)) <> 0) And (Not (DataEntradaSaidaApuracao.Replace("/", "").Replace("_", "").Trim.Length = 0)) Then
                    SQL &= aspas(Format(CDate(DataEntradaSaidaApuracao), "yyyy/MM/dd")) & ","
                Else
                    SQL &= "NULL,"
                End If

                ' Exactly one of TipoEntrada and TipoSaida gets "X", following the same branch as
                ' the emitter above.
                If TipoEntrada Then
                    SQL &= aspas("X") & ","
                    SQL &= aspas("") & ","
                ElseIf TipoSaida Then
                    SQL &= aspas("") & ","
                    SQL &= aspas("X") & ","
                End If

                SQL &= aspas(NaturezaOperacao) & ","
                SQL &= aspas(ModeloDocumento) & ","
                SQL &= aspas(CFOP) & ","
                SQL &= aspas(IESubst) & ","

                ' A cancellation reason is stored only when ComandoNFP is "C". Any other command
                ' stores an empty reason.
                If ComandoNFP = "C" Then
                    SQL &= aspas("C") & ","
                    SQL &= aspas(MotivoCancelamento) & ","
                Else
                    SQL &= aspas(ComandoNFP) & ","
                    SQL &= aspas("") & ","
                End If

                SQL &= aspas(CnpjCpf) & ","
                SQL &= aspas(RazaoSocial) & ","
                SQL &= aspas(Endereco) & ","
                SQL &= aspas(Nro) & ","
                SQL &= aspas(Bairro) & ","
                SQL &= aspas(Cidade) & ","
                SQL &= aspas(UF) & ","
                SQL &= aspas(CEP) & ","
                SQL &= aspas(IE) & ","
                SQL &= SQLDecimal(BaseICMS) & ","
                SQL &= SQLDecimal(ValorICMS) & ","
                SQL &= SQLDecimal(BaseICMSSubs) & ","
                SQL &= SQLDecimal(ValorICMSSubs) & ","
                SQL &= SQLDecimal(TotalProduto) & ","
                SQL &= SQLDecimal(ValorFrete) & ","
                SQL &= SQLDecimal(ValorSeguro) & ","
                SQL &= SQLDecimal(ValorOutras) & ","
                SQL &= SQLDecimal(Desconto) & ","
                SQL &= SQLDecimal(TotalIPI) & ","
                SQL &= SQLDecimal(ValorTotal) & ","
                SQL &= SQLDecimal(ValorTotalManual) & ","
                SQL &= SQLDecimal(TotalServicos) & ","
                SQL &= SQLDecimal(ISS) & ","
                SQL &= SQLDecimal(ValorISS) & ","
                SQL &= aspas(EmitenteTransp) & ","
                ' The recipient, third-party and no-freight transport flags are always written
                ' empty, and only EmitenteTransp carries the form value.
                SQL &= aspas("") & ","
                SQL &= aspas("") & ","
                SQL &= aspas("") & ","
                SQL &= aspas(CondicaoPagto) & ","
                SQL &= aspas(Suframa) & ","
                SQL &= aspas(Transportador) & ","
                SQL &= aspas(EnderecoTransp) & ","
                SQL &= aspas(UFTransp) & ","
                SQL &= aspas(PlacaTransp) & ","
                SQL &= aspas(ANTTPlaca) & ","
                SQL &= aspas(UFPlaca) & ","
                SQL &= aspas(CGCTransp) & ","
                SQL &= aspas(IETransp) & ","
                SQL &= aspas(CidadeTransp) & ","
                SQL &= SQLDecimal(QtdeVolume) & ","
                SQL &= aspas(NumeroVolume) & ","
                SQL &= aspas(EspecieVolume) & ","
                SQL &= SQLDecimal(PesoLiquido) & ","
                SQL &= SQLDecimal(PesoBruto) & ","
                SQL &= aspas(MarcaVolume) & ","
                SQL &= aspas(Trim(ObsFisco)) & ","
                SQL &= aspas(Trim(CodObsFisco)) & ","
                SQL &= aspas(Trim(ObsContribuinte)) & ","
                SQL &= aspas(CodigoCidade) & ","
                SQL &= aspas(Complemento) & ","
                SQL &= aspas(Telefone) & ","
                SQL &= aspas(IndicadorPagto) & ","
                SQL &= aspas(CodigoPais) & ","
                SQL &= aspas(Pais) & ","
                SQL &= SQLDecimal(BaseIRRF) & ","
                SQL &= SQLDecimal(ValorRetidoIRRF) & ","
                SQL &= SQLDecimal(ValorRetidoPIS) & ","
                SQL &= SQLDecimal(ValorRetidoCOFINS) & ","
                SQL &= SQLDecimal(ValorRetidoCSLL) & ","
                SQL &= SQLDecimal(BaseRetidoPrev) & ","
                SQL &= SQLDecimal(ValorRetidoPrev) & ","
                SQL &= SQLDecimal(TotalPIS) & ","
                SQL &= SQLDecimal(TotalCOFINS) & ","
                SQL &= SQLDecimal(TotalPISServicos) & ","
                SQL &= SQLDecimal(TotalCOFINSServicos) & ","
                ' The log entry is written as an inline SQL literal. Quotes in the login are
                ' doubled, and every amount goes through SQLDecimal, so the text cannot close the
                ' literal early.
                SQL &= "'Usuario: " & Replace(MySettingsUsuarioLogin, "'", "''") & ", Data: " & Format(Now, "dd/MM/yyyy HH:mm:ss") & ", Base ICMS: " & SQLDecimal(BaseICMS) & ", Valor ICMS: " & SQLDecimal(ValorICMS) & ", Base ICMS Subs: " & SQLDecimal(BaseICMSSubs) & ", Valor ICMS Subs: " & SQLDecimal(ValorICMSSubs)
                SQL &= ", Total Produto: " & SQLDecimal(TotalProduto) & ", Valor Frete: " & SQLDecimal(ValorFrete) & ", Valor Seguro: " & SQLDecimal(ValorSeguro) & ", Valor Outras: " & SQLDecimal(ValorOutras) & ", Desconto: " & SQLDecimal(Desconto) & ", Total IPI: " & SQLDecimal(TotalIPI) & ", Total Servicos: " & SQLDecimal(TotalServicos)
                SQL &= ", Valor ISS: " & SQLDecimal(ValorISS) & ", Total PIS: " & SQLDecimal(TotalPIS) & ", Total COFINS: " & SQLDecimal(TotalCOFINS) & ", Total PIS Servicos: " & SQLDecimal(TotalPISServicos) & ", Total COFINS Servicos: " & SQLDecimal(TotalCOFINSServicos) & ", Base IRRF: " & SQLDecimal(BaseIRRF) & ", Valor Retido IRRF: " & SQLDecimal(ValorRetidoIRRF)
                ' Each log entry ends with " |", which separates it from later entries that the
                ' update path appends to the same column.
                SQL &= ", Valor Retido PIS: " & SQLDecimal(ValorRetidoPIS) & ", Valor Retido COFINS: " & SQLDecimal(ValorRetidoCOFINS) & ", Valor Retido CSLL: " & SQLDecimal(ValorRetidoCSLL) & ", Base Retido Prev: " & SQLDecimal(BaseRetidoPrev) & ", Valor Retido Prev: " & SQLDecimal(ValorRetidoPrev) & " |' ,"
                SQL &= aspas(C500_COD_CONS.Trim) & ","
                SQL &= aspas(Faturas.Trim) & ","
                ' New notes are stored with Status "1"; the update path also resets Status to 1.
                SQL &= aspas("1") & ")"

            ElseIf Acao = "A" Then

                'Update
                SQL = "update RFDNota1 set "

                '------------------------------------------------------------------------------------------------------------------------
                SQL += "DataEmissao = " & aspas(Format(CDate(DataEmissao), "yyyy/MM/dd")) & ","

                ' Uses the same blank-or-mask-only rule as the insert, so clearing the date on the
                ' form sets the column back to NULL.
                If (Len(Trim(DataEntradaSaida)) <> 0) And (Not (DataEntradaSaida.Replace("/", "").Replace("_", "").Trim.Length = 0)) Then
                    SQL += "DataEntradaSaida = " & aspas(Format(CDate(DataEntradaSaida), "yyyy/MM/dd")) & ","
                Else
                    SQL += "DataEntradaSaida = NULL,"
                End If
                If (Len(Trim(DataEntradaSaidaApuracao)) <> 0) And (Not (DataEntradaSaidaApuracao.Replace("/", "").Replace("_", "").Trim.Length = 0)) Then
                    SQL += "DataEntradaSaidaApuracao = " & aspas(Format(CDate(DataEntradaSaidaApuracao), "yyyy/MM/dd")) & ","
                Else
                    SQL += "DataEntradaSaidaApuracao = NULL,"
                End If

                If TipoEntrada Then
                    SQL &= "TipoEntrada= " & aspas("X") & ","
                    SQL &= "TipoSaida  = " & aspas("") & ","
                ElseIf TipoSaida Then
                    SQL &= "TipoEntrada= " & aspas("") & ","
                    SQL &= "TipoSaida  = " & aspas("X") & ","
                End If
                SQL &= "NaturezaOperacao = " & aspas(NaturezaOperacao) & ","
                SQL &= "ModeloDocumento = " & aspas(ModeloDocumento) & ","
                SQL &= "CFOP           = " & aspas(CFOP) & ","
                SQL &= "IESubst        = " & aspas(IESubst) & ","

                If ComandoNFP = "C" Then
                    SQL &= "ComandoNFP = " & aspas("C") & ","
                    SQL &= "MotivoCancelamento = " & aspas(MotivoCancelamento) & ","
                Else
                    SQL &= "ComandoNFP = " & aspas(ComandoNFP) & ","
                    SQL &= "MotivoCancelamento = '',"
                End If

                SQL &= "CnpjCpf        = " & aspas(CnpjCpf) & ","
                SQL &= "RazaoSocial= " & aspas(RazaoSocial) & ","
                SQL &= "Endereco   = " & aspas(Endereco) & ","
                SQL &= "Nro        = " & aspas(Nro) & ","
                SQL &= "Bairro     = " & aspas(Bairro) & ","
                SQL &= "Cidade     = " & aspas(Cidade) & ","
                SQL &= "UF         = " & aspas(UF) & ","
                SQL &= "Cep        = " & aspas(CEP) & ","
                SQL &= "IE         = " & aspas(IE) & ","
                SQL &= "BaseICMS      = " & SQLDecimal(BaseICMS) & ","
                SQL &= "ValorICMS      = " & SQLDecimal(ValorICMS) & ","
                SQL &= "BaseICMSSubs   = " & SQLDecimal(BaseICMSSubs) & ","
                SQL &= "ValorICMSSubs  = " & SQLDecimal(ValorICMSSubs) & ","
                SQL &= "TotalProduto   = " & SQLDecimal(TotalProduto) & ","
                SQL &= "ValorFrete     = " & SQLDecimal(ValorFrete) & ","
                SQL &= "ValorSeguro    = " & SQLDecimal(ValorSeguro) & ","
                SQL &= "ValorOutras    = " & SQLDecimal(ValorOutras) & ","
                SQL &= "Desconto       = " & SQLDecimal(Desconto) & ","
                SQL &= "TotalIPI       = " & SQLDecimal(TotalIPI) & ","
                SQL &= "ValorTotal     = " & SQLDecimal(ValorTotal) & ","
                SQL &= "ValorTotalManual    = " & SQLDecimal(ValorTotalManual) & ","
                SQL &= "TotalServicos  = " & SQLDecimal(TotalServicos) & ","
                SQL &= "ISS            = " & SQLDecimal(ISS) & ","
                SQL &= "ValorISS       = " & SQLDecimal(ValorISS) & ","
                SQL &= "TotalPIS  = " & SQLDecimal(TotalPIS) & ","
                SQL &= "TotalCOFINS  = " & SQLDecimal(TotalCOFINS) & ","
                SQL &= "TotalPISServicos  = " & SQLDecimal(TotalPISServicos) & ","
                SQL &= "TotalCOFINSServicos  = " & SQLDecimal(TotalCOFINSServicos) & ","
                SQL &= "EmitenteTransp     = " & aspas(EmitenteTransp) & ","
                SQL &= "DestinatarioTransp = " & aspas("") & ","
                SQL &= "TerceirosTransp = " & aspas("") & ","
                SQL &= "SemFreteTransp = " & aspas("") & ","
                SQL &= "CondicaoPagto = " & aspas(CondicaoPagto) & ","
                SQL &= "Suframa       = " & aspas(Suframa) & ","
                SQL &= "Transportador = " & aspas(Transportador) & ","
                SQL &= "EnderecoTransp= " & aspas(EnderecoTransp) & ","
                SQL &= "UFTransp      = " & aspas(UFTransp) & ","
                SQL &= "PlacaTransp   = " & aspas(PlacaTransp) & ","
                SQL &= "ANTTPlaca     = " & aspas(ANTTPlaca) & ","
                SQL &= "UFPlaca       = " & aspas(UFPlaca) & ","
                SQL &= "CGCTransp     = " & aspas(CGCTransp) & ","
                SQL &= "IETransp       = " & aspas(IETransp) & ","
                SQL &= "CidadeTransp  = " & aspas(CidadeTransp) & ","
                SQL &= "QtdeVolume    = " & SQLDecimal(QtdeVolume) & ","
                SQL &= "NumeroVolume  = " & aspas(NumeroVolume) & ","
                SQL &= "EspecieVolume = " & aspas(EspecieVolume) & ","
                SQL &= "PesoLiquido   = " & SQLDecimal(PesoLiquido) & ","
                SQL &= "PesoBruto     = " & SQLDecimal(PesoBruto) & ","
                SQL &= "MarcaVolume   = " & aspas(MarcaVolume) & ","
                SQL &= "ObsFisco   = " & aspas(Trim(ObsFisco)) & ","
                SQL &= "CodObsFisco   = " & aspas(Trim(CodObsFisco)) & ","
                SQL &= "ObsContribuinte = " & aspas(Trim(ObsContribuinte)) & ","
                SQL &= "CodigoCidade = " & aspas(CodigoCidade) & ","
                SQL &= "Complemento  = " & aspas(Complemento) & ","
                SQL &= "Telefone  = " & aspas(Telefone) & ","
                SQL &= "IndicadorPagto= " & aspas(IndicadorPagto) & ","
                SQL &= "CodigoPais = " & aspas(CodigoPais) & ","
                SQL &= "Pais     = " & aspas(Pais) & ","
                SQL &= "BaseIRRF  = " & SQLDecimal(BaseIRRF) & ","
                SQL &= "ValorRetidoIRRF  = " & SQLDecimal(ValorRetidoIRRF) & ","
                SQL &= "ValorRetidoPIS  = " & SQLDecimal(ValorRetidoPIS) & ","
                SQL &= "ValorRetidoCOFINS  = " & SQLDecimal(ValorRetidoCOFINS) & ","
                SQL &= "ValorRetidoCSLL  = " & SQLDecimal(ValorRetidoCSLL) & ","
                SQL &= "BaseRetidoPrev  = " & SQLDecimal(BaseRetidoPrev) & ","
                SQL &= "ValorRetidoPrev  = " & SQLDecimal(ValorRetidoPrev) & ","
                ' Any change clears the SPED import marks. This matches the earlier check, which
                ' refuses the update while DataHoraImpSPED is set.
                SQL &= "DataHoraImpSPED  = NULL,"
                SQL &= "UsuarioImpSPED  = NULL,"
                SQL &= "Status           = " & 1 & ","
                SQL &= "COD_CONS =" & aspas(C500_COD_CONS.ToString()) & ","
                SQL &= "Faturas =" & aspas(Faturas.ToString()) & ","

                '20170524 - Adicionado Log nos valores de IPI e ICMS para C500
                SQL &= "LogAlteracao = isnull(LogAlteracao,'') + ' ' + 'Usuario: " & Replace(MySettingsUsuarioLogin, "'", "''") & ", Data: " & Format(Now, "dd/MM/yyyy HH:mm:ss") & ", Base ICMS: " & SQLDecimal(BaseICMS) & ", Valor ICMS: " & SQLDecimal(ValorICMS) & ", Base ICMS Subs: " & SQLDecimal(BaseICMSSubs) & ", Valor ICMS Subs: " & SQLDecimal(ValorICMSSubs)
                SQL &= ", Total Produto: " & SQLDecimal(TotalProduto) & ", Valor Frete: " & SQLDecimal(ValorFrete) & ", Valor Seguro: " & SQLDecimal(ValorSeguro) & ", Valor Outras: " & SQLDecimal(ValorOutras) & ", Desconto: " & SQLDecimal(Desconto) & ", Total IPI: " & SQLDecimal(TotalIPI) & ", Total Servicos: " & SQLDecimal(TotalServicos)
                SQL &= ", Valor ISS: " & SQLDecimal(ValorISS) & ", Total PIS: " & SQLDecimal(TotalPIS) & ", Total COFINS: " & SQLDecimal(TotalCOFINS) & ", Total PIS Servicos: " & SQLDecimal(TotalPISServicos) & ", Total COFINS Servicos: " & SQLDecimal(TotalCOFINSServicos) & ", Base IRRF: " & SQLDecimal(BaseIRRF) & ", Valor Retido IRRF: " & SQLDecimal(ValorRetidoIRRF)
                SQL &= ", Valor Retido PIS: " & SQLDecimal(ValorRetidoPIS) & ", Valor Retido COFINS: " & SQLDecimal(ValorRetidoCOFINS) & ", Valor Retido CSLL: " & SQLDecimal(ValorRetidoCSLL) & ", Base Retido Prev: " & SQLDecimal(BaseRetidoPrev) & ", Valor Retido Prev: " & SQLDecimal(ValorRetidoPrev) & " |' ,"

                ' The key columns are set to the new values while the WHERE clause matches the
                ' previous ones. That is how a change of number, series or emitter is carried out
                ' within one update.
                SQL &= "Numero = " & Val(Numero.Trim) & ","
                SQL &= "Serie  = " & aspas(Serie.Trim) & ","
                SQL &= "CNPJCPFEmitente = " & aspas(CNPJCPFEmitente.Trim)
                SQL &= " where CaixaEntrada = " & aspas(Me.CaixaEntrada)
                SQL &= " and Numero  = " & Val(NumeroAnterior.Trim)
                SQL &= " and Serie     = " & aspas(SerieAnterior.Trim)
                SQL &= " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitenteAnterior.Trim)


            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' The items are replaced entirely rather than updated: the existing rows under the new
            ' key are removed, then every grid row is inserted again.
            SQL = "delete from RFDNota1Item"
            SQL &= " where CaixaEntrada = " & aspas(CaixaEntrada)
            SQL &= " and Numero  = " & Val(Numero.Trim)
            SQL &= " and Serie   = " & aspas(Serie.Trim)
            SQL &= " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitente)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' When the key changed, the items still stored under the previous key are removed too,
            ' so none are left behind under the old key. When the key did not change, this second
            ' delete simply finds nothing.
            If Acao = "A" Then
                cmd.Parameters.Clear()
                ' OleDb binds "?" placeholders by position, so the parameters must be added in the
                ' same order as the placeholders. Their names have no effect.
                cmd.CommandText = "delete from RFDNota1Item where CaixaEntrada = ? and Numero = ? and Serie = ? and CNPJCPFEmitente = ?"
                cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                cmd.Parameters.AddWithValue("@Numero", Val(NumeroAnterior.Trim))
                cmd.Parameters.AddWithValue("@Serie", SerieAnterior.Trim)
                cmd.Parameters.AddWithValue("@CNPJCPFEmitente", CNPJCPFEmitenteAnterior.Trim)
                cmd.ExecuteNonQuery()
                ' Clearing the parameters prevents them from being sent with the concatenated item
                ' inserts that reuse cmd.
                cmd.Parameters.Clear()
            End If

            'INSERT ITENS
            Dim ExistemItens As Boolean = False

            ' Every grid row is visited; a row whose Descricao is DBNull or Nothing, such as an
            ' empty new-entry row, is skipped.
            For i As Integer = 0 To DataGridItens.Rows.Count - 1
                If IsDBNull(DataGridItens.Rows(i).Cells("Descricao").Value) = True Or DataGridItens.Rows(i).Cells("Descricao").Value Is Nothing Then
                    Continue For
                End If

                ' At least one row with a description has been found, which is the condition for
                ' committing at the end.
                ExistemItens = True

                If ExistemItens Then


                    SQL = "insert into RFDNota1Item("
                    SQL &= "CaixaEntrada,"
                    SQL &= "CNPJCPFEmitente,"
                    SQL &= "Serie,"
                    SQL &= "Numero,"
                    SQL &= "Sequencial,"
                    SQL &= "OrigemMercadoria,"
                    SQL &= "Tributacao,"
                    SQL &= "ICMS,"
                    SQL &= "IPI,"
                    SQL &= "TributacaoIPI,"
                    SQL &= "ValorIPI,"
                    SQL &= "Descricao,"
                    SQL &= "Unidade,"
                    SQL &= "Qtde,"
                    SQL &= "ValUni,"
                    SQL &= "ValTot,"
                    SQL &= "LiminarEnergia,"
                    SQL &= "CFOPItem,"
                    SQL &= "ICMSSubs,"
                    SQL &= "ValorBaseICMS,"
                    SQL &= "ValorICMS,"
                    SQL &= "ValorBaseICMSSubs,"
                    SQL &= "ValorICMSSubs,"
                    SQL &= "ISS,"
                    SQL &= "ValorISS,"
                    SQL &= "SitTribISSQN,"
                    SQL &= "CodigoServicoISS,"
                    SQL &= "TipoItem,"
                    SQL &= "CodigoProduto,"
                    SQL &= "RateioOutras,"
                    SQL &= "ValorFreteItem,"
                    SQL &= "ValorSeguroItem,"
                    SQL &= "ValorOutrasItem,"
                    SQL &= "DescontoItem,"
                    SQL &= "TributacaoPIS,"
                    SQL &= "PIS,"
                    SQL &= "ValorPIS,"
                    SQL &= "TributacaoCOFINS,"
                    SQL &= "COFINS,"
                    SQL &= "ValorCOFINS,"
                    SQL &= "UsoNFEntrada,"
                    SQL &= "NCM,"
                    SQL &= "veicProd_tpOp,"
                    SQL &= "veicProd_UF,"
                    SQL &= "veicProd_CNPJ,"
                    SQL &= "veicProd_chassi "
                    SQL &= ") values ("
                    SQL &= aspas(Me.CaixaEntrada) & ","
                    SQL &= aspas(CNPJCPFEmitente) & ","
                    SQL &= aspas(Serie) & ","
                    SQL &= Val(Numero) & ","
                    ' Sequencial comes from the grid index, not from a running count of saved
                    ' items. If rows 0 and 2 are saved and row 1 is skipped, they get 01 and 03.
                    SQL &= Format(i + 1, "00") & ","
                    ' Only the first character of the origin is stored. Substring(0, 1) throws on
                    ' an empty cell, which rolls back the whole save.
                    SQL &= aspas(DataGridItens.Rows(i).Cells("OrigemMercadoria").Value.ToString.Trim.Trim.Substring(0, 1)) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("Tributacao").Value.ToString.Trim.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ICMS").Value.ToString.Trim.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("IPI").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("TributacaoIPI").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorIPI").Value.ToString.Trim) & ","
                    ' Line feeds are stripped from the description before it is quoted into the
                    ' SQL.
                    SQL &= aspas(DataGridItens.Rows(i).Cells("Descricao").Value.ToString.Trim.Trim.Replace(vbLf, "")) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("Qtde").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValUni").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValTot").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("LiminarEnergia").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ICMSSubs").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorBaseICMS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorICMS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorBaseICMSSubs").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorICMSSubs").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ISS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorISS").Value.ToString.Trim) & ","
                    ' Mid returns an empty string for an empty cell, so a blank SitTribISSQN is
                    ' stored as empty instead of throwing as Substring would.
                    SQL &= aspas(Mid(DataGridItens.Rows(i).Cells("SitTribISSQN").Value.ToString.Trim.Trim(), 1, 1)) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("CodigoServicoISS").Value.ToString.Trim) & ","
                    ' As with the origin, only the first character of TipoItem is kept, and an
                    ' empty cell throws.
                    SQL &= aspas(DataGridItens.Rows(i).Cells("TipoItem").Value.ToString.Trim.Trim.Substring(0, 1)) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("RateioOutras").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorFreteItem").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorSeguroItem").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorOutrasItem").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("DescontoItem").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("TributacaoPIS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("PIS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorPIS").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("TributacaoCOFINS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("COFINS").Value.ToString.Trim) & ","
                    SQL &= SQLDecimal(DataGridItens.Rows(i).Cells("ValorCOFINS").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("NCM").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("veicProd_tpOp").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("veicProd_UF").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("veicProd_CNPJ").Value.ToString.Trim) & ","
                    SQL &= aspas(DataGridItens.Rows(i).Cells("veicProd_chassi").Value.ToString.Trim) & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If
            Next

            ' The header is committed only together with at least one item. A note without items
            ' has its header insert or update and item deletes rolled back as well.
            If ExistemItens Then
                objTran.Commit()
            Else
                objTran.Rollback()
                ' This exception passes through the generic Catch. objTran.Connection is already
                ' Nothing after this Rollback, so that handler does not roll back a second time.
                Throw New Exception("Nenhum Item foi Salvo!")
            End If

        Catch ex As OleDbException
            Dim sError As String = ex.Message
            ' After a commit or rollback the transaction's Connection is Nothing. Checking it
            ' avoids rolling back a transaction that has already finished, or one the current
            ' failure never started.
            If Not objTran Is Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If
            ' Database errors are rethrown with their own prefix, which lets the caller tell them
            ' apart from validation and processing failures.
            Throw New Exception("Aviso do Banco de Dados: " & sError)
        Catch ex As Exception
            Dim sError As String = ex.Message
            If Not objTran Is Nothing AndAlso objTran.Connection IsNot Nothing Then
                objTran.Rollback()
            End If
            Throw New Exception("Mensagem do Processamento: " & sError)
        Finally
            ' The connection is closed on every path, including the early Exit Sub returns and the
            ' exceptions.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes one note by its current key values: the items go first, then the header, both inside
    ''' one transaction so that either both deletes persist or neither does. Numero is compared
    ''' through Val and Serie is trimmed, but CNPJCPFEmitente is passed as it stands. Any failure
    ''' rolls back and rethrows the original exception unchanged.
    ''' </summary>
    Public Sub ExcluiRegistro()
        If DB.State = ConnectionState.Closed Then DB.Open()
        objTran = DB.BeginTransaction()
        cmd.Transaction = objTran
        Try
            ' Items are deleted before the header row they belong to, and each pass reuses cmd
            ' with fresh positional parameters.
            For Each Tabela As String In New String() {"RFDNota1Item", "RFDNota1"}
                ' The parameters from the previous table are cleared, so each delete sends exactly
                ' four values.
                cmd.Parameters.Clear()
                cmd.CommandText = "delete from " & Tabela & " where CaixaEntrada = ? and Numero = ? and Serie = ? and CNPJCPFEmitente = ?"
                cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                cmd.Parameters.AddWithValue("@Numero", Val(Numero.Trim))
                cmd.Parameters.AddWithValue("@Serie", Serie.Trim)
                cmd.Parameters.AddWithValue("@CNPJCPFEmitente", CNPJCPFEmitente)
                cmd.ExecuteNonQuery()
            Next
            objTran.Commit()
        Catch ex As Exception
            objTran.Rollback()
            ' Throw without an argument keeps the original exception and stack trace for the
            ' caller.
            Throw
        Finally
            ' Clearing the parameters leaves cmd free of leftover values for the next concatenated
            ' SQL. The connection is then closed whether the delete succeeded or not.
            cmd.Parameters.Clear()
            DB.Close()
        End Try
    End Sub

End Class
