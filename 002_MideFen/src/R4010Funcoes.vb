' Reads saved R4010 records from an OleDb database, either as a list bound to a grid or as one
' record whose header goes into public string fields and whose child rows go into public DataSets.
' The caller sets ConnectionStringCENTRALIZADOR and CaixaEntrada, plus Ano and Mes for the list or
' ID for a single record. BuscaRegistroIDR4010 loads the header, then the IdeDep, IdePgto and
' IdeOpSaude children. The deeper InfoPgto, DetDed and DetDedBenefPen levels are loaded one parent
' at a time by passing parent Sequencial values. Every method shares one connection, command and
' SQL field, so calls must run one after another; each method opens the connection if needed and
' closes it when it ends.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates

Partial Public Class R4010Funcoes

    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Every query method here reads this as the connection string; it must be set before any call.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Only its first seven characters are used, both as a query parameter and in the SQL
    ''' comparison against stored CaixaEntrada values.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' A single connection shared by all methods; each method closes it in Finally, so it is closed
    ''' again between calls.
    ''' </summary>
    Dim DB As New System.Data.OleDb.OleDbConnection()
    ''' <summary>
    ''' A single command reused by every query; its text and parameters are replaced at the start of
    ''' each method.
    ''' </summary>
    Dim cmd As New System.Data.OleDb.OleDbCommand
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' A shared adapter used by the IdePgto, InfoPgto, DetDed and DetDedBenefPen loads, with
    ''' SelectCommand repointed to cmd each time; the grid and IdeDep loads create their own
    ''' adapters instead.
    ''' </summary>
    Public dtAdapter As New System.Data.OleDb.OleDbDataAdapter
    Public RS As OleDbDataReader
    ''' <summary>
    ''' Rebuilt from scratch by each query method, so its value after a call is that method's last
    ''' query text.
    ''' </summary>
    Public SQL As String
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""

    '** Cabeçalho **
    Public ID As String = ""
    ''' <summary>
    ''' Ano and Mes are inputs for the grid query, but BuscaRegistroIDR4010 overwrites them from the
    ''' loaded row, and the child queries filter on those loaded values.
    ''' </summary>
    Public Ano As String = ""
    Public Mes As String = ""
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public natJur As String = ""
    Public tpInscEstab As String = ""
    Public nrInscEstab As String = ""
    Public cpfBenef As String = ""
    Public nmBenef As String = ""
    Public ideEvtAdic As String = ""
    '** Fim Cabeçalho **

    '** IdeDep **
    Public DataSetIdeDep As New DataSet
    '** IdeDep **

    '** IdePgto **
    Public DataSetIdePgto As New DataSet
    '** IdePgto **

    '** InfoPgto **
    Public DataSetInfoPgto As New DataSet

    '** DetDed **
    Public DataSetDetDed As New DataSet
    '** DetDed **

    '** DetDedBenefPen **
    Public DataSetDetDedBenefPen As New DataSet
    '** DetDedBenefPen **

    '** fim infoPgto **

    '** RendIsento **
    Public DataSetRendIsento As New DataSet
    '** fim RendIsento **

    '** infoProcRet **
    Public DataSetInfoProcRet As New DataSet
    '** fim infoProcRet **

    '** DedSusp **
    Public DataSetDedSusp As New DataSet
    '** fim DedSusp **

    '** DedSuspBenefPen **
    Public DataSetDedSuspBenefPen As New DataSet
    '** DedSuspBenefPen **

    '** fim idePgto **

    '** InfoRRA **
    Public DataSetInfoRRA As New DataSet
    Public InfoRRA_tpProcRRA As String = ""
    Public InfoRRA_nrProcRRA As String = ""
    Public InfoRRA_indOrigRec As String = ""
    Public InfoRRA_descRRA As String = ""
    Public InfoRRA_qtdMesesRRA As String = ""
    Public InfoRRA_cnpjOrigRecurso As String = ""
    Public InfoRRA_vlrDespCustas As String = ""
    Public InfoRRA_vlrDespAdvogados As String = ""

    '** IdeAdv **
    Public DataSetInfoRRAIdeAdv As New DataSet
    '** IdeAdv **

    '** fim InfoRRA **

    '** InfoProcJud **
    Public DataSetInfoProcJud As New DataSet
    Public InfoProcJud_nrProc As String = ""
    Public InfoProcJud_indOrigRec As String = ""
    Public InfoProcJud_cnpjOrigRecurso As String = ""
    Public InfoProcJud_desc As String = ""
    Public InfoProcJud_vlrDespCustas As String = ""
    Public InfoProcJud_vlrDespAdvogados As String = ""

    '** IdeAdv **
    Public DataSetInfoProcJudIdeAdv As New DataSet
    '** IdeAdv **

    '** fim InfoProcJud **

    '** fim idePgto **

    '** InfoPgtoExt **
    Public DataSetInfoPgtoExt As New DataSet
    Public InfoPgtoExt_indNIF As String = ""
    Public InfoPgtoExt_nifBenef As String = ""
    Public InfoPgtoExt_frmTribut As String = ""
    Public InfoPgtoExt_dscLograd As String = ""
    Public InfoPgtoExt_nrLograd As String = ""
    Public InfoPgtoExt_complem As String = ""
    Public InfoPgtoExt_bairro As String = ""
    Public InfoPgtoExt_cidade As String = ""
    Public InfoPgtoExt_estado As String = ""
    Public InfoPgtoExt_codPostal As String = ""
    Public InfoPgtoExt_telef As String = ""
    '** fim InfoPgtoExt **

    '** fim infoPgto **


    '** ideOpSaude **
    Public DataSetIdeOpSaude As New DataSet
    '** fim ideOpSaude **


    '** infoReemb **
    Public DataSetInfoReemb As New DataSet
    '** fim infoReemb **

    '** infoReembDepPl **
    Public DataSetInfoDependPl As New DataSet
    '** fim infoReembDepPl **

    '** infoReembDep **
    Public DataSetInfoReembDep As New DataSet
    '** fim infoReembDep **

    Public MensagemErro As String = ""
    Public Usuario As String = ""
    ''' <summary>
    ''' Reset to empty and then filled from the XMLEvt column by BuscaRegistroIDR4010.
    ''' </summary>
    Public XMLEvt As String = ""

    ''' <summary>
    ''' Lists the records for one Ano, Mes and CaixaEntrada prefix, with each record's establishment
    ''' name and an S/N sent flag, and binds the result to the given grid. The grid is unbound
    ''' first, so a failed query leaves it empty rather than showing the previous list.
    ''' </summary>
    Public Sub PreencheGridRegistrosGravados(ByRef datagridview As DataGridView)
        Try
            '***************************************************************************************'
            ' A propriedade AutoSizeMode no datagridview deve ser setada como DisplayedCells
            '***************************************************************************************'

            datagridview.DataSource = Nothing

            ' The connection string is assigned here on every call, while the other methods assign
            ' it only when the connection is found closed.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select r.ID, "
            SQL += "r.indRetif as [Tipo de arquivo], "
            SQL += "r.nrRecibo as [Número do Recibo (retificação)], "
            SQL += "r.nrInscEstab as [CNPJ Estab.], "
            SQL += "c.Nome as [Razão Social Estab.], "
            SQL += "r.cpfBenef as [CPF do beneficiário do pagamento], "
            SQL += "r.nmBenef as [Nome do beneficiário], "
            ' Style 103 formats the date as dd/mm/yyyy, and keeping the rightmost 7 characters
            ' leaves mm/yyyy, which is shown as the reference month.
            SQL += "RIGHT(CONVERT(VARCHAR(10), r.perApur, 103) , 7) as [Ano/Mês de referência], "
            SQL += "r.DataHoraCriacao as [Data/Hora da criação], "
            SQL += "r.Usuario, "
            ' Enviado is S when the transmission log holds a row for the same ID, CaixaEntrada
            ' prefix, Ano, Mes and tpAmb whose status fits one of three combinations: no protocol
            ' with cdStatus and cdStatusEve both '0'; a protocol with cdStatus '2' and cdStatusEve
            ' '0'; or a protocol with cdStatus '1' and an empty or null cdStatusEve. Any other log
            ' state yields N.
            SQL += "Enviado = case "
            SQL += "    when exists (select ID from REINFLogTransmissao l "
            SQL += "            where "
            SQL += "                l.ID = r.ID "
            SQL += "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL += "                and l.Ano = r.Ano "
            SQL += "                and l.Mes = r.Mes "
            SQL += "                and l.tpAmb = ? "
            SQL += "                and (    (isnull(l.NumeroProtocolo,'') =  '' and l.cdStatus = '0' and l.cdStatusEve = '0') "
            SQL += "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL += "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL += "                    ) "
            SQL += "                ) "
            SQL += "    then 'S' "
            SQL += "    else 'N' end, "
            SQL += "XMLEvt "
            ' The comma join combined with the nrInscEstab = Identificacao condition works as an
            ' inner join, so records with no matching TORROREXCaixaEntrada row are left out. The
            ' NOLOCK hints let the read see uncommitted rows.
            SQL += " from R4010REINF r with (NOLOCK), "
            SQL += " TORROREXCaixaEntrada c with (NOLOCK)"
            SQL += " where r.nrInscEstab = c.Identificacao "

            SQL += " and r.Ano = ?"
            SQL += " and r.Mes = ?"
            ' SUBSTRING with start 0 and length 8 returns only the first 7 characters in SQL
            ' Server, which matches Mid(CaixaEntrada, 1, 7). For example, a 10-character value is
            ' compared on characters 1 to 7 on both sides.
            SQL += " and SUBSTRING(r.CaixaEntrada,0,8) = ?"

            ' OleDb binds parameters by position, not by name, so they must be added in the order
            ' the ? marks appear in the text: tpAmb inside the Enviado subquery comes first, then
            ' Ano, Mes and the prefix.
            cmd.Parameters.Clear()
            AdicionaParametro(Diversos.Reinv_var_tpAmb)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))

            cmd.CommandText = SQL

            ' A new DataSet is created on each call, so the grid binds to a fresh Eventos table
            ' instead of rows added to an earlier one.
            Dim DataSetLocal As New DataSet
            Dim dtAdapterT As New OleDbDataAdapter()
            dtAdapterT.SelectCommand = cmd
            dtAdapterT.Fill(DataSetLocal, "Eventos")
            datagridview.DataSource = DataSetLocal.Tables("Eventos")

        Catch ex As System.Data.OleDb.OleDbException
            ' Database errors and other errors are rethrown as plain Exceptions carrying only the
            ' message, with a prefix that tells which kind of error it was.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Runs on success and on failure, so the shared connection is always left closed when
            ' the method returns.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Loads the record with the current ID into the header fields, then fills the IdeDep, IdePgto
    ''' and IdeOpSaude DataSets using the ID, Ano and Mes read from that record.
    ''' </summary>
    Public Sub BuscaRegistroIDR4010()
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            ' The filter on ID means every returned row has the same ID, so the ORDER BY has no
            ' effect on which row is kept. If several rows match, the loop below keeps the values
            ' of the last row read.
            SQL = "select * FROM R4010REINF"
            SQL += " where ID = ?"
            SQL += " order by ID desc "
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            cmd.CommandText = SQL
            ' Clearing the fields before reading stops values from a previously loaded record from
            ' surviving when a column or the whole row is missing.
            indRetif = ""
            nrRecibo = ""
            perApur = ""
            tpInsc = ""
            nrInsc = ""
            natJur = ""
            tpInscEstab = ""
            nrInscEstab = ""
            cpfBenef = ""
            nmBenef = ""
            ideEvtAdic = ""
            XMLEvt = ""
            Ano = ""
            Mes = ""
            RS = cmd.ExecuteReader
            ' If no row matches, every header field stays empty, and the child loads below then
            ' filter with empty Ano and Mes.
            While RS.Read
                ID = RS("ID")
                indRetif = RS("indRetif").ToString
                nrRecibo = RS("nrRecibo").ToString
                perApur = RS("perApur").ToString
                tpInsc = RS("tpInsc").ToString
                nrInsc = RS("nrInsc").ToString
                natJur = RS("natJur").ToString
                tpInscEstab = RS("tpInscEstab").ToString
                nrInscEstab = RS("nrInscEstab").ToString
                cpfBenef = RS("cpfBenef").ToString
                nmBenef = RS("nmBenef").ToString
                ideEvtAdic = RS("ideEvtAdic").ToString
                XMLEvt = RS("XMLEvt").ToString
                Ano = RS("Ano").ToString
                Mes = RS("Mes").ToString
            End While
            ' The reader has to be closed before the child loads reuse the same command and
            ' connection, because a command with an open DataReader cannot run another query.
            RS.Close()

            ' Each child method closes the connection in its own Finally, so the next one reopens
            ' it, and this method's Finally finds the connection already closed.
            BuscaRegistroIDR4010IdeDep()
            BuscaRegistrosIDR4010IdePgto()
            BuscaRegistrosIDR4010IdeOpSaude()

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Loads the dependants of the current record into table IdeDep. Fill adds rows to an existing
    ''' table, so the DataSet is cleared first to stop rows piling up across calls.
    ''' </summary>
    Public Sub BuscaRegistroIDR4010IdeDep()
        Try
            DataSetIdeDep.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " cpfDep,"
            SQL += " relDep,"
            SQL += " descrDep"
            SQL += " from R4010REINFIdeDep b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            ' The same four filters (ID, Ano, Mes, first seven characters of CaixaEntrada) are
            ' used by every child query. They are added in the order of the ? marks because
            ' binding is positional.
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            cmd.CommandText = SQL

            Dim dtAdapterLocal As New OleDbDataAdapter()
            dtAdapterLocal.SelectCommand = cmd
            dtAdapterLocal.Fill(DataSetIdeDep, "IdeDep")

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Loads the payment groups of the current record into table IdePgto. Each row's Sequencial is
    ''' the value to pass as Sequencial_idePgto to the InfoPgto, DetDed and DetDedBenefPen loads.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010IdePgto()
        Try
            DataSetIdePgto.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " natRend,"
            SQL += " observ"
            SQL += " from R4010REINFIdePgto b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " order by ID, Sequencial asc "
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetIdePgto, "IdePgto")

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the InfoPgto rows of one IdePgto group. Because the DataSet is cleared first, it only
    ''' ever holds one group: calling with "1" and then "2" leaves only the rows of group 2.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010InfoPgto(Sequencial_idePgto As String)
        Try
            DataSetInfoPgto.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " dtFG,"
            SQL += " compFP,"
            SQL += " indDecTerc,"
            SQL += " vlrRendBruto,"
            SQL += " vlrRendTrib,"
            SQL += " vlrIR, "
            SQL += " indRRA,  "
            SQL += " indFciScp, "
            SQL += " nrInscFciScp, "
            SQL += " percSCP, "
            SQL += " indJud, "
            SQL += " paisResidExt"
            SQL += " from R4010REINFInfoPgto b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " order by ID, Sequencial asc"
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_idePgto)
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoPgto, "InfoPgto")

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the deductions of one InfoPgto row, identified by its IdePgto and InfoPgto sequence
    ''' numbers, replacing any deductions loaded before.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010DetDed(Sequencial_idePgto As String, Sequencial_infoPgto As String)
        Try
            DataSetDetDed.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " indTpDeducao,"
            SQL += " vlrDeducao,"
            SQL += " infoEntid,"
            SQL += " nrInscPrevComp,"
            SQL += " vlrPatrocFunp"
            SQL += " from R4010REINFDetDed b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " order by ID, Sequencial asc "
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_idePgto)
            AdicionaParametro(Sequencial_infoPgto)
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetDetDed, "DetDed")

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the per-dependant amounts of one deduction, which needs all three parent sequence
    ''' numbers; like the other loads, it replaces the previous contents of its DataSet.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4010DetDedBenefPen(Sequencial_idePgto As String, Sequencial_infoPgto As String, Sequencial_detDed As String)
        Try
            DataSetDetDedBenefPen.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL += " Sequencial,"
            SQL += " Sequencial_idePgto,"
            SQL += " Sequencial_infoPgto,"
            SQL += " Sequencial_detDed,"
            SQL += " cpfDep,"
            SQL += " vlrDepen"
            SQL += " from R4010REINFDetDedBenefPen b with (NOLOCK)"
            SQL += " where ID = ?"
            SQL += " and Ano = ?"
            SQL += " and Mes = ?"
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            SQL += " and Sequencial_idePgto = ?"
            SQL += " and Sequencial_infoPgto = ?"
            SQL += " and Sequencial_detDed = ?"
            SQL += " order by ID, Sequencial asc "
            cmd.Parameters.Clear()
            AdicionaParametro(ID)
            AdicionaParametro(Ano)
            AdicionaParametro(Mes)
            AdicionaParametro(Mid(CaixaEntrada, 1, 7))
            AdicionaParametro(Sequencial_idePgto)
            AdicionaParametro(Sequencial_infoPgto)
            AdicionaParametro(Sequencial_detDed)
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetDetDedBenefPen, "DetDedBenefPen")

        Catch ex As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every parameter gets the name "?" because OleDb ignores names and matches parameters only by
    ''' the order they are added. A Nothing value is turned into an empty string, and every value is
    ''' sent as a string, which the database converts for the comparison.
    ''' </summary>
    Private Sub AdicionaParametro(valor As String)
        cmd.Parameters.AddWithValue("?", If(valor, ""))
    End Sub

End Class
