Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class NFServico

#Region "Metodos Públicos"

    ''' <summary>
    ''' Saves the note held in this object's fields, with its items read from DataGridItens, then
    ''' saves its participant, all in one transaction on the shared DB connection and cmd. When
    ''' BaseSPED is True it writes to A100 and A170; otherwise it writes to Buffer_A100. Every
    ''' statement finds the note by the same ten fields: CaixaEntrada, ANO, MES, IND_OPER, IND_EMIT,
    ''' COD_PART, COD_SIT, SER, SUB (taken from OSUB) and NUM_DOC. Those fields must be set before
    ''' the call.
    ''' </summary>
    Public Sub SalvarNotaGeral(ByVal Acao As String, ByRef DataGridItens As DataGridView, ByRef NFP As Boolean, ByVal modoBackground As Boolean, ByVal BaseSPED As Boolean, ByVal Usuario As String)
        Try

            ' Any status other than "A" stops the save before a transaction is begun. The throw
            ' still goes through the generic Catch and the Finally below, which closes DB if it is
            ' open.
            If VerificaCompetenciaFechadaNFServico(Me.CaixaEntrada, Me.ANO, Me.MES) <> "A" Then
                Throw New Exception("A competência encontra-se FECHADA!")
            End If

            ' Created up front because it is needed after the note rows are written: once for the
            ' rural-producer check on 11-character participants and once for SalvarParticipante.
            Dim Participantes As Participante = New Participante(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            ' Opened only when closed. The Finally closes it on every exit, so the connection is
            ' never left open after this method returns.
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Attaching the transaction to cmd makes every ExecuteNonQuery below part of it. The
            ' deletes, inserts and updates for the note are either all committed at the end or all
            ' rolled back on error.
            objTran = DB.BeginTransaction  'inicializa uma transação
            cmd.Transaction = objTran

            ' In background mode the existing header row for this key is deleted first from the
            ' table being written. An Acao of "I" below then inserts the note afresh instead of
            ' adding a second row with the same key.
            If modoBackground Then
                If BaseSPED Then
                    SQL = "DELETE FROM A100"
                    SQL += " WHERE CaixaEntrada = " & aspas(Me.CaixaEntrada)
                    SQL += " AND ANO=" & aspas(Me.ANO)
                    SQL += " AND MES=" & aspas(Me.MES)
                    SQL += " AND IND_OPER=" & aspas(Me.IND_OPER)
                    SQL += " AND IND_EMIT=" & aspas(Me.IND_EMIT)
                    SQL += " AND COD_PART=" & aspas(Me.COD_PART)
                    SQL += " AND COD_SIT=" & aspas(Me.COD_SIT)
                    SQL += " AND SER=" & aspas(Me.SER)
                    SQL += " AND SUB=" & aspas(Me.OSUB)
                    SQL += " AND NUM_DOC=" & aspas(Me.NUM_DOC)
                    cmd.CommandText = SQL
                    ' The affected-row count is ignored, so deleting a key that does not exist is
                    ' not an error.
                    cmd.ExecuteNonQuery()

                Else
                    ' The non-SPED branch further down runs this same delete again, whatever
                    ' modoBackground is.
                    SQL = "DELETE FROM Buffer_A100"
                    SQL += " WHERE CaixaEntrada = " & aspas(Me.CaixaEntrada)
                    SQL += " AND ANO=" & aspas(Me.ANO)
                    SQL += " AND MES=" & aspas(Me.MES)
                    SQL += " AND IND_OPER=" & aspas(Me.IND_OPER)
                    SQL += " AND IND_EMIT=" & aspas(Me.IND_EMIT)
                    SQL += " AND COD_PART=" & aspas(Me.COD_PART)
                    SQL += " AND COD_SIT=" & aspas(Me.COD_SIT)
                    SQL += " AND SER=" & aspas(Me.SER)
                    SQL += " AND SUB=" & aspas(Me.OSUB)
                    SQL += " AND NUM_DOC=" & aspas(Me.NUM_DOC)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If

            End If


            ' True writes one header row to A100 and one A170 row per item. False writes one
            ' Buffer_A100 row per item, each repeating the header and participant data.
            If BaseSPED = True Then 'SALVA NA TABELA ORIGINAL
                '----------------------------------------------
                '-------SALVA NA TABELA ORIGINAL A100----------
                If Acao = "I" Then

                    ' Acao "I" inserts and "A" updates. Any other value writes no A100 row, yet
                    ' the A170 items below are still deleted and reinserted.
                    SQL = "INSERT INTO A100("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "IND_OPER,"
                    SQL += "IND_EMIT,"
                    SQL += "COD_PART,"
                    SQL += "COD_SIT,"
                    SQL += "SER,"
                    SQL += "SUB,"
                    SQL += "NUM_DOC,"
                    SQL += "CHV_NFSE,"
                    SQL += "Discriminacao,"
                    SQL += "DT_DOC,"
                    SQL += "DT_EXE_SERV,"
                    SQL += "DT_PGTO,"
                    SQL += "VL_DOC,"
                    SQL += "IND_PGTO,"
                    SQL += "VL_DESC,"
                    SQL += "VL_BC_PIS,"
                    SQL += "VL_PIS,"
                    SQL += "VL_BC_COFINS,"
                    SQL += "VL_COFINS,"
                    SQL += "VL_PIS_RET,"
                    SQL += "VL_COFINS_RET,"
                    SQL += "VL_ISS,"
                    SQL += "Aliq_ISS,"
                    SQL += "Cod_Servico,"
                    SQL += "VL_IRRF_RET,"
                    SQL += "VL_INSS_RET,"
                    SQL += "ISS_RET,"
                    SQL += "VL_CSLL_RET,"
                    SQL += "COD_ATIV_ECON,"
                    SQL += "OrigemInformacao,"
                    SQL += "TipoRetencao,"
                    SQL += "Usuario,"
                    SQL += "DataInclusao"
                    SQL += ") VALUES ("
                    SQL += aspas(Me.CaixaEntrada) & ","
                    SQL += aspas(Me.ANO) & ","
                    SQL += aspas(Me.MES) & ","
                    SQL += aspas(Me.IND_OPER) & ","
                    SQL += aspas(Me.IND_EMIT) & ","
                    SQL += aspas(Me.COD_PART) & ","
                    SQL += aspas(Me.COD_SIT) & ","
                    SQL += aspas(Me.SER) & ","
                    SQL += aspas(Me.OSUB) & ","
                    SQL += aspas(Me.NUM_DOC) & ","
                    SQL += aspas(Me.CHV_NFSE) & ","
                    SQL += aspas(Me.Discriminacao) & ","
                    ' CDate parses the date text using the current culture and throws if it is not
                    ' a valid date, which rolls back the whole save. The value is then written as
                    ' year/month/day text, whatever order the input used.
                    SQL += aspas(Format(CDate(Me.DT_DOC), "yyyy/MM/dd")) & ","
                    SQL += aspas(Format(CDate(Me.DT_EXE_SERV), "yyyy/MM/dd")) & ","
                    SQL += aspas(Format(CDate(Me.DT_PGTO), "yyyy/MM/dd")) & ","
                    SQL += SQLDecimal(Me.VL_DOC) & ","
                    SQL += aspas(Me.IND_PGTO) & ","
                    SQL += SQLDecimal(Me.VL_DESC) & ","
                    SQL += SQLDecimal(Me.VL_BC_PIS) & ","
                    SQL += SQLDecimal(Me.VL_PIS) & ","
                    SQL += SQLDecimal(Me.VL_BC_COFINS) & ","
                    SQL += SQLDecimal(Me.VL_COFINS) & ","
                    SQL += SQLDecimal(Me.VL_PIS_RET) & ","
                    SQL += SQLDecimal(Me.VL_COFINS_RET) & ","
                    SQL += SQLDecimal(Me.VL_ISS) & ","
                    SQL += SQLDecimal(Me.Aliq_ISS) & ","
                    SQL += aspas(Cod_Servico) & ","
                    SQL += SQLDecimal(Me.VL_IRRF_RET) & ","
                    SQL += SQLDecimal(Me.VL_INSS_RET) & ","
                    SQL += SQLDecimal(Me.ISS_RET) & ","
                    SQL += SQLDecimal(Me.VL_CSLL_RET) & ","
                    SQL += aspas(Me.COD_ATIV_ECON) & ","
                    SQL += aspas(Me.OrigemInformacao) & ","
                    SQL += aspas(Me.TipoRetencao) & ","
                    SQL += aspas(Usuario) & ","
                    ' GETDATE() is evaluated by the database server, so DataInclusao records the
                    ' server clock at insert time, not the client's.
                    SQL += "Getdate()"


                    SQL += ")"
                    cmd.CommandText = SQL

                    cmd.ExecuteNonQuery()

                ElseIf Acao = "A" Then

                    ' The update rewrites the value fields only. The key fields, OrigemInformacao,
                    ' Usuario and DataInclusao keep what the insert stored. If no row matches the
                    ' key, nothing changes and no error is raised.
                    SQL = "UPDATE A100 SET"
                    SQL += " CHV_NFSE=" & aspas(Me.CHV_NFSE) & ","
                    SQL += " Discriminacao=" & aspas(Me.Discriminacao) & ","
                    SQL += " DT_DOC=" & aspas(Format(CDate(Me.DT_DOC), "yyyy/MM/dd")) & ","
                    SQL += " DT_EXE_SERV=" & aspas(Format(CDate(Me.DT_EXE_SERV), "yyyy/MM/dd")) & ","
                    SQL += " DT_PGTO=" & aspas(Format(CDate(Me.DT_PGTO), "yyyy/MM/dd")) & ","
                    SQL += " VL_DOC=" & SQLDecimal(Me.VL_DOC) & ","
                    SQL += " IND_PGTO=" & aspas(Me.IND_PGTO) & ","
                    SQL += " VL_DESC=" & SQLDecimal(Me.VL_DESC) & ","
                    SQL += " VL_BC_PIS=" & SQLDecimal(Me.VL_BC_PIS) & ","
                    SQL += " VL_PIS=" & SQLDecimal(Me.VL_PIS) & ","
                    SQL += " VL_BC_COFINS=" & SQLDecimal(Me.VL_BC_COFINS) & ","
                    SQL += " VL_COFINS=" & SQLDecimal(Me.VL_COFINS) & ","
                    SQL += " VL_PIS_RET=" & SQLDecimal(Me.VL_PIS_RET) & ","
                    SQL += " VL_COFINS_RET=" & SQLDecimal(Me.VL_COFINS_RET) & ","
                    SQL += " VL_ISS=" & SQLDecimal(Me.VL_ISS) & ","
                    SQL += " Aliq_ISS=" & SQLDecimal(Me.Aliq_ISS) & ","
                    SQL += " Cod_Servico=" & aspas(Cod_Servico) & ","
                    SQL += " VL_IRRF_RET=" & SQLDecimal(Me.VL_IRRF_RET) & ","
                    SQL += " VL_INSS_RET=" & SQLDecimal(Me.VL_INSS_RET) & ","
                    SQL += " ISS_RET=" & SQLDecimal(Me.ISS_RET) & ","
                    SQL += " VL_CSLL_RET=" & SQLDecimal(Me.VL_CSLL_RET) & ","
                    SQL += " COD_ATIV_ECON=" & aspas(Me.COD_ATIV_ECON) & ","
                    SQL += " TipoRetencao=" & aspas(Me.TipoRetencao)
                    SQL += " WHERE CaixaEntrada = " & aspas(Me.CaixaEntrada)
                    SQL += " AND ANO=" & aspas(Me.ANO)
                    SQL += " AND MES=" & aspas(Me.MES)
                    SQL += " AND IND_OPER=" & aspas(Me.IND_OPER)
                    SQL += " AND IND_EMIT=" & aspas(Me.IND_EMIT)
                    SQL += " AND COD_PART=" & aspas(Me.COD_PART)
                    SQL += " AND COD_SIT=" & aspas(Me.COD_SIT)
                    SQL += " AND SER=" & aspas(Me.SER)
                    SQL += " AND SUB=" & aspas(Me.OSUB)
                    SQL += " AND NUM_DOC=" & aspas(Me.NUM_DOC)

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If

                '-----------------------------------------------
                '-------SALVA NA TABELA ORIGINAL A170-----------

                'APÓS INCLUÍR OU ALTERAR A100, ABAIXO APAGA OS REGISTROS DA A170 PARA DEPOIS INCLUÍ-LOS
                SQL = "DELETE FROM A170"
                ' All items of the note are removed and then rebuilt from the grid. A170 then
                ' holds exactly the grid rows processed below, and items removed from the grid
                ' disappear.
                SQL += " WHERE CaixaEntrada = " & aspas(Me.CaixaEntrada)
                SQL += " AND ANO=" & aspas(Me.ANO)
                SQL += " AND MES=" & aspas(Me.MES)
                SQL += " AND IND_OPER=" & aspas(Me.IND_OPER)
                SQL += " AND IND_EMIT=" & aspas(Me.IND_EMIT)
                SQL += " AND COD_PART=" & aspas(Me.COD_PART)
                SQL += " AND COD_SIT=" & aspas(Me.COD_SIT)
                SQL += " AND SER=" & aspas(Me.SER)
                SQL += " AND SUB=" & aspas(Me.OSUB)
                SQL += " AND NUM_DOC=" & aspas(Me.NUM_DOC)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                'APÓS EXCLUÍDO A170, LOOP PARA INCLUÍ-LOS
                For i As Integer = 0 To DataGridItens.Rows.Count - 1

                    Dim ProcessaItemNota As Boolean = True

                    ' Only a Nothing or DBNull description skips a row; an empty string does not.
                    ' This is the only cell that is checked. ToString on a Nothing cell value
                    ' throws, so every other cell of a processed row must hold a value, or the
                    ' save rolls back.
                    If IsDBNull(DataGridItens.Rows(i).Cells("DESCR_COMPL").Value) Or DataGridItens.Rows(i).Cells("DESCR_COMPL").Value Is Nothing Then
                        ProcessaItemNota = False
                    End If

                    If ProcessaItemNota Then
                        SQL = "INSERT INTO A170("
                        SQL += "CaixaEntrada,"
                        SQL += "ANO,"
                        SQL += "MES,"
                        SQL += "IND_OPER,"
                        SQL += "IND_EMIT,"
                        SQL += "COD_PART,"
                        SQL += "COD_SIT,"
                        SQL += "SER,"
                        SQL += "SUB,"
                        SQL += "NUM_DOC,"
                        SQL += "NUM_ITEM,"
                        SQL += "COD_ITEM,"
                        SQL += "DESCR_COMPL,"
                        SQL += "VL_ITEM,"
                        SQL += "VL_DESC,"
                        SQL += "NAT_BC_CRED,"
                        SQL += "IND_ORIG_CRED,"
                        SQL += "CST_PIS,"
                        SQL += "VL_BC_PIS,"
                        SQL += "ALIQ_PIS,"
                        SQL += "VL_PIS,"
                        SQL += "CST_COFINS,"
                        SQL += "VL_BC_COFINS,"
                        SQL += "ALIQ_COFINS,"
                        SQL += "VL_COFINS,"
                        SQL += "COD_CTA,"
                        SQL += "COD_CCUS,"
                        SQL += "CodContribuicao,"
                        SQL += "NatRecPIS,"
                        SQL += "NatRecCOFINS,"
                        SQL += "CodCred"
                        SQL += ") VALUES ("
                        SQL += aspas(Me.CaixaEntrada) & ","
                        SQL += aspas(ANO) & ","
                        SQL += aspas(MES) & ","
                        SQL += aspas(IND_OPER) & ","
                        SQL += aspas(IND_EMIT) & ","
                        SQL += aspas(COD_PART) & ","
                        SQL += aspas(COD_SIT) & ","
                        SQL += aspas(SER) & ","
                        SQL += aspas(OSUB) & ","
                        SQL += aspas(NUM_DOC) & ","
                        ' NUM_ITEM comes from the grid index, not from a count of written items,
                        ' so skipped rows leave gaps. If the second row is skipped, the items are
                        ' numbered "01" and "03". From the hundredth row on the number has three
                        ' digits.
                        SQL += aspas(Format(i + 1, "00")) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("COD_ITEM").Value.ToString().Trim()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("DESCR_COMPL").Value.ToString().Trim()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_ITEM").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_DESC").Value.ToString()) & ","
                        ' The credit fields are filled only when IND_OPER is "0". For any other
                        ' value both are written empty.
                        If IND_OPER = "0" Then
                            ' NAT_BC_CRED keeps its first two characters only when the trimmed
                            ' text has at least two. "13 X" gives "13", while a single character
                            ' gives an empty value. IIf evaluates both branches, which does no
                            ' harm here because Mid accepts short strings.
                            SQL += aspas(IIf(DataGridItens.Rows(i).Cells("NAT_BC_CRED").Value.ToString().Trim().Length > 1, Mid(DataGridItens.Rows(i).Cells("NAT_BC_CRED").Value.ToString().Trim(), 1, 2), "")) & ","
                            ' IND_ORIG_CRED keeps only its first character, or is written empty
                            ' when the trimmed text is empty.
                            SQL += aspas(IIf(DataGridItens.Rows(i).Cells("IND_ORIG_CRED").Value.ToString().Trim().Length > 0, Mid(DataGridItens.Rows(i).Cells("IND_ORIG_CRED").Value.ToString().Trim(), 1, 1), "")) & ","
                        Else
                            SQL += aspas("") & ","
                            SQL += aspas("") & ","
                        End If
                        ' As with NAT_BC_CRED, a one-character CST such as "1" is written empty
                        ' here, whereas the buffer branch pads it to "01".
                        SQL += aspas(IIf(DataGridItens.Rows(i).Cells("CST_PIS").Value.ToString().Trim().Length > 1, Mid(DataGridItens.Rows(i).Cells("CST_PIS").Value.ToString().Trim(), 1, 2), "")) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_BC_PIS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("ALIQ_PIS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_PIS").Value.ToString()) & ","
                        SQL += aspas(IIf(DataGridItens.Rows(i).Cells("CST_COFINS").Value.ToString().Trim().Length > 1, Mid(DataGridItens.Rows(i).Cells("CST_COFINS").Value.ToString().Trim(), 1, 2), "")) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_BC_COFINS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("ALIQ_COFINS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_COFINS").Value.ToString()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("COD_CTA").Value.ToString().Trim()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("COD_CCUS").Value.ToString().Trim()) & ","
                        ' These four values come from the object's fields, so every item of the
                        ' note gets the same CodContribuicao, NatRecPIS, NatRecCOFINS and CodCred.
                        SQL += aspas(CodContribuicao) & ","
                        SQL += aspas(NatRecPIS) & ","
                        SQL += aspas(NatRecCOFINS) & ","
                        SQL += aspas(CodCred)
                        SQL += ")"

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                    End If

                Next


            Else 'SALVA NA TABELA SEMI-AUXILIAR PARA POSTERIOR ANÁLISE E APROVAÇÃO (BASE DE PRÉ-VISUALIZAÇÃO)
                '------------------------------------------------------------------------

                SQL = "DELETE FROM Buffer_A100"
                SQL += " WHERE CaixaEntrada = " & aspas(Me.CaixaEntrada)
                SQL += " AND ANO=" & aspas(Me.ANO)
                SQL += " AND MES=" & aspas(Me.MES)
                SQL += " AND IND_OPER=" & aspas(Me.IND_OPER)
                SQL += " AND IND_EMIT=" & aspas(Me.IND_EMIT)
                SQL += " AND COD_PART=" & aspas(Me.COD_PART)
                SQL += " AND COD_SIT=" & aspas(Me.COD_SIT)
                SQL += " AND SER=" & aspas(Me.SER)
                SQL += " AND SUB=" & aspas(Me.OSUB)
                SQL += " AND NUM_DOC=" & aspas(Me.NUM_DOC)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()


                For i As Integer = 0 To DataGridItens.Rows.Count - 1

                    Dim ProcessaItemNota As Boolean = True

                    ' The skip rule is the same as in the A170 loop: only a Nothing or DBNull
                    ' description excludes a row.
                    If IsDBNull(DataGridItens.Rows(i).Cells("DESCR_COMPL").Value) Or DataGridItens.Rows(i).Cells("DESCR_COMPL").Value Is Nothing Then
                        ProcessaItemNota = False
                    End If

                    If ProcessaItemNota Then
                        ' Each row combines the note header, one item under the A170_ columns, and
                        ' the participant's details under the PART_ columns.
                        SQL = "INSERT INTO Buffer_A100("
                        SQL += "CaixaEntrada,"
                        SQL += "CaixaEntradaMatriz,"
                        SQL += "ANO,"
                        SQL += "MES,"
                        SQL += "IND_OPER,"
                        SQL += "IND_EMIT,"
                        SQL += "COD_PART,"
                        SQL += "COD_SIT,"
                        SQL += "SER,"
                        SQL += "SUB,"
                        SQL += "NUM_DOC,"
                        SQL += "CHV_NFSE,"
                        SQL += "Discriminacao,"
                        SQL += "DT_DOC,"
                        SQL += "DT_EXE_SERV,"
                        SQL += "DT_PGTO,"
                        SQL += "VL_DOC,"
                        SQL += "IND_PGTO,"
                        SQL += "VL_PIS_RET,"
                        SQL += "VL_COFINS_RET,"
                        SQL += "VL_ISS,"
                        SQL += "CodContribuicao,"
                        SQL += "NatRec,"
                        SQL += "CodCred,"
                        SQL += "TipoRetencao,"
                        SQL += "A170_NUM_ITEM,"
                        SQL += "A170_COD_ITEM,"
                        SQL += "A170_DESCR_COMPL,"
                        SQL += "A170_VL_ITEM,"
                        SQL += "A170_VL_DESC,"
                        SQL += "A170_NAT_BC_CRED,"
                        SQL += "A170_IND_ORIG_CRED,"
                        SQL += "A170_CST_PIS,"
                        SQL += "A170_VL_BC_PIS,"
                        SQL += "A170_ALIQ_PIS,"
                        SQL += "A170_VL_PIS,"
                        SQL += "A170_CST_COFINS,"
                        SQL += "A170_VL_BC_COFINS,"
                        SQL += "A170_ALIQ_COFINS,"
                        SQL += "A170_VL_COFINS,"
                        SQL += "A170_COD_CTA,"
                        SQL += "A170_COD_CCUS,"
                        SQL += "COD_ATIV_ECON,"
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
                        SQL += "Aliq_ISS,"
                        SQL += "Cod_Servico,"
                        SQL += "VL_IRRF_RET,"
                        SQL += "VL_INSS_RET,"
                        SQL += "ISS_RET,"
                        SQL += "VL_CSLL_RET,"
                        SQL += "OrigemInformacao,"
                        SQL += "Usuario,"
                        SQL += "DataInclusao"
                        SQL += ") VALUES ("
                        SQL += aspas(Me.CaixaEntrada) & ","
                        ' CaixaEntradaMatriz is the first eight characters of CaixaEntrada; for
                        ' example, "ABCDEFGH0001" gives "ABCDEFGH". A shorter value is copied
                        ' whole.
                        SQL += aspas(Microsoft.VisualBasic.Left(Me.CaixaEntrada, 8)) & ","
                        SQL += aspas(ANO) & ","
                        SQL += aspas(MES) & ","
                        SQL += aspas(IND_OPER) & ","
                        SQL += aspas(IND_EMIT) & ","
                        SQL += aspas(COD_PART) & ","
                        SQL += aspas(COD_SIT) & ","
                        SQL += aspas(SER) & ","
                        SQL += aspas(OSUB) & ","
                        SQL += aspas(NUM_DOC) & ","
                        SQL += aspas(CHV_NFSE) & ","
                        SQL += aspas(Discriminacao) & ","
                        SQL += aspas(Format(CDate(DT_DOC), "yyyy/MM/dd")) & ","
                        SQL += aspas(Format(CDate(DT_EXE_SERV), "yyyy/MM/dd")) & ","
                        SQL += aspas(Format(CDate(DT_PGTO), "yyyy/MM/dd")) & ","
                        SQL += SQLDecimal(VL_DOC) & ","
                        SQL += aspas(IND_PGTO) & ","
                        SQL += SQLDecimal(VL_PIS_RET) & ","
                        SQL += SQLDecimal(VL_COFINS_RET) & ","
                        SQL += SQLDecimal(VL_ISS) & ","
                        SQL += aspas(CodContribuicao) & ","
                        ' NatRec is written as an empty string on every buffer row, while the A170
                        ' branch writes NatRecPIS and NatRecCOFINS.
                        SQL += "'',"
                        SQL += aspas(CodCred) & ","
                        SQL += aspas(TipoRetencao) & ","
                        SQL += aspas(Format(i + 1, "00")) & ","
                        ' A non-empty COD_ITEM field overrides the grid and gives every item of
                        ' the note the same code. The A170 branch always reads the code from each
                        ' row.
                        If COD_ITEM <> "" Then
                            SQL += aspas(COD_ITEM) & ","
                        Else
                            SQL += aspas(DataGridItens.Rows(i).Cells("COD_ITEM").Value.ToString().Trim()) & ","
                        End If
                        SQL += aspas(DataGridItens.Rows(i).Cells("DESCR_COMPL").Value.ToString().Trim()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_ITEM").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_DESC").Value.ToString()) & ","
                        If IND_OPER = "0" Then
                            ' This branch has no length check. Mid keeps up to two characters, so
                            ' "1" is written as "1" rather than empty.
                            SQL += aspas(Mid(DataGridItens.Rows(i).Cells("NAT_BC_CRED").Value.ToString().Trim(), 1, 2)) & ","
                            ' A Nothing or DBNull IND_ORIG_CRED is written empty; otherwise only
                            ' its first character is kept.
                            If Not IsDBNull(DataGridItens.Rows(i).Cells("IND_ORIG_CRED").Value) AndAlso DataGridItens.Rows(i).Cells("IND_ORIG_CRED").Value IsNot Nothing Then
                                SQL += aspas(Mid(DataGridItens.Rows(i).Cells("IND_ORIG_CRED").Value.ToString().Trim(), 1, 1)) & ","
                            Else
                                SQL += aspas("") & ","
                            End If
                        Else
                            SQL += aspas("") & ","
                            SQL += aspas("") & ","
                        End If

                        ' The CST is padded on the left with zeros and cut to two characters: "1"
                        ' gives "01", "50" stays "50", "501" gives "50" and an empty cell gives
                        ' "00".
                        SQL += aspas(DataGridItens.Rows(i).Cells("CST_PIS").Value.ToString().Trim().PadLeft(2, "0"c).Substring(0, 2)) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_BC_PIS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("ALIQ_PIS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_PIS").Value.ToString()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("CST_COFINS").Value.ToString().Trim().PadLeft(2, "0"c).Substring(0, 2)) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_BC_COFINS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("ALIQ_COFINS").Value.ToString()) & ","
                        SQL += SQLDecimal(DataGridItens.Rows(i).Cells("VL_COFINS").Value.ToString()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("COD_CTA").Value.ToString().Trim()) & ","
                        SQL += aspas(DataGridItens.Rows(i).Cells("COD_CCUS").Value.ToString().Trim()) & ","
                        SQL += aspas(COD_ATIV_ECON) & ","
                        ' The participant fields are written as they stand, before the country and
                        ' IE defaults below change them. A buffer row can therefore hold an empty
                        ' PART_COD_PAIS while the participant is saved with "1058".
                        SQL += aspas(RazaoSocial) & ","
                        SQL += aspas(Endereco) & ","
                        SQL += aspas(Numero) & ","
                        SQL += aspas(Bairro) & ","
                        SQL += aspas(CodMunicipio) & ","
                        SQL += aspas(CodPais) & ","
                        SQL += aspas(IE) & ","
                        SQL += aspas(Suframa) & ","
                        SQL += aspas(COMPL) & ","
                        SQL += aspas(UFPart) & ","
                        SQL += SQLDecimal(Me.Aliq_ISS) & ","
                        SQL += aspas(Cod_Servico) & ","
                        SQL += SQLDecimal(Me.VL_IRRF_RET) & ","
                        SQL += SQLDecimal(Me.VL_INSS_RET) & ","
                        SQL += SQLDecimal(Me.ISS_RET) & ","
                        SQL += SQLDecimal(Me.VL_CSLL_RET) & ","
                        SQL += aspas(Me.OrigemInformacao) & ","
                        SQL += aspas(Usuario) & ","
                        SQL += "Getdate()"
                        SQL += ")"
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                Next

            End If

            'SESSÃO SALVA TABELA BUFFER DE PARTICIPANTE
            '-----SALVA TABELA PARTICIPANTE-----------------------------------
            Dim nomePaisPart As String = ""
            ' A blank country code is replaced by "1058" and given the name "BRASIL"; any other
            ' code keeps an empty country name. The field itself is changed, so the object keeps
            ' the new value after the call. Or evaluates both sides, so CodPais must not be
            ' Nothing.
            If CodPais = "1058" Or CodPais.Trim().Length = 0 Then
                CodPais = "1058"
                nomePaisPart = "BRASIL"
            End If

            ' The trimmed length of COD_PART decides the case. At 14 characters, an empty IE
            ' becomes "ISENTO". At 11 characters, IE is cleared unless
            ' SelectParticipanteProdutorRural returns True. Any other length leaves IE unchanged.
            ' IE is changed on the object itself.
            If COD_PART.Trim().Length = 14 Then 'Pessoa Juridica
                If String.IsNullOrEmpty(IE) Then
                    IE = "ISENTO"
                End If
            ElseIf COD_PART.Trim().Length = 11 Then 'Pessoa Física
                ' É pessoa física e não é produtor rural
                If Not Participantes.SelectParticipanteProdutorRural(COD_PART.Trim()) Then
                    IE = ""
                End If
            End If

            Try
                ' Runs after the note rows are written but before the commit, so a failure here
                ' rolls back the note statements on cmd. The trimmed text fields must not be
                ' Nothing, or Trim throws before the call.
                Participantes.SalvarParticipante(
                       "TELA_NFS",
                       CHV_NFSE,
                       COD_PART.Trim(),
                       RazaoSocial.Trim(),
                       Endereco.Trim(),
                       Numero.Trim(),
                       "",
                       Bairro.Trim(),
                       CodMunicipio.Trim(),
                       "",
                       CodPais.Trim(),
                       nomePaisPart,
                       "",
                       UFPart.Trim(),
                       "",
                       "",
                       IE.Trim(),
                       "",
                       Suframa.Trim(),
                       "",
                       "",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "N",
                       "",
                       "0.00",
                       "",
                       "",
                       "",
                       "",
                       "",
                       "TSPED - Salvando A100",
                       "",
                       "",
                       "",
                       "",
                       "N",
                       "",
                       "",
                       "N",
                       "N",
                       "N")
            Catch ex As Exception
                ' Throw rethrows the same exception with its stack trace and leaves the rollback
                ' to the outer handlers.
                Throw

            End Try

            ' The commit is reached only when every statement above has succeeded. Until then,
            ' nothing written through cmd in this call is kept.
            objTran.Commit()

        Catch ex As OleDbException
            ' Database errors lose their OleDbException type and stack trace. Callers receive a
            ' plain Exception whose message is prefixed "Aviso do Banco de Dados: ".
            Dim Msg As String
            Msg = ex.Message
            ' Rollback runs only when objTran is set and the connection is still open, so no
            ' rollback is attempted on a connection that is closed.
            If objTran IsNot Nothing AndAlso DB.State = ConnectionState.Open Then objTran.Rollback()
            Throw New Exception("Aviso do Banco de Dados: " & Msg)
        Catch ex As Exception
            ' Other exceptions, including the closed-competence error and invalid dates, are
            ' rolled back the same way. They are then rethrown unchanged with Throw, keeping their
            ' type and stack trace.
            Dim Msg As String
            Msg = ex.Message
            If objTran IsNot Nothing AndAlso DB.State = ConnectionState.Open Then objTran.Rollback()
            Throw
        Finally
            ' Closes the connection on every exit, success or failure, even if it was already open
            ' when the method was called.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

#End Region

End Class
