' Removes stored R-4020 payment records and writes the R-4020 event XML for the current entry of
' this class. The four delete routines share the class's DB connection, cmd command and SQL
' string. They filter by the ID, Ano and Mes fields plus the first seven characters of
' CaixaEntrada. The idePgto delete cascades into infoPgto, which cascades into infoProcRet and
' InfoProcJudIdeAdv. GeraR4020XML reads the same header fields, walks idePgto, infoPgto and their
' child rows through the Busca routines and writes the nested elements. It then closes the file,
' hands it to the signer and loads the signed text into XMLEvt.
Imports DocumentFormat.OpenXml.Drawing
Imports DocumentFormat.OpenXml.Office2016.Excel
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml
Imports EFD_Contribuicoes_Funcoes.XMLUnica
Imports System.Web.Services.Protocols
Imports System.Web.Services
Imports System.Data.Sql
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports RalvaNia
Imports TORROREXCripto
Imports MideFen.DiversosFuncoes
Imports System.Data.SqlClient

Partial Public Class R4020Funcoes

#Region "idePgto"
    'Definição dos campos
#End Region

#Region "InfoProcRet"
    'Definição dos campos

    'Definição dos campos

#End Region

#Region "InfoProcRet"
    'Definição dos campos

#End Region

#Region "InfoProcJud"
    'Definição dos campos
#End Region

#Region "InfoProcJudIdeAdv"
    'Definição dos campos

#End Region

#Region "InfoProcJudIdeAdv"
    'Definição dos campos

#End Region

    ''' <summary>
    ''' Deletes idePgto rows for the current key, optionally narrowed to one Sequencial, then clears
    ''' their infoPgto descendants. A blank Sequencial_idePgto removes every idePgto row for the key
    ''' and, through the cascade, every infoPgto, infoProcRet and InfoProcJudIdeAdv row too.
    ''' Sequencial_idePgto must not be Nothing, because Trim is called on it.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4020IdePgto(Sequencial_idePgto As String)

        Try

            ' Each routine's Finally closes the shared connection. A routine called after another
            ' one has finished (as InfoProcJudIdeAdv after InfoProcRet) finds it closed and
            ' reopens it here. When a caller still has it open, it is reused as is.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            ' Parameters are positional: OleDb binds them to the ? markers in the order they are
            ' added. Each AddWithValue must therefore follow its matching SQL fragment, and the @
            ' names do not affect binding.
            cmd.Parameters.Clear()
            SQL = "delete R4020REINFIdePgto "
            SQL += " where ID = ?"
            ' If(ID, "") makes a Nothing field compare as an empty string.
            cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL += " and Ano = ?"
            cmd.Parameters.AddWithValue("@Ano", If(Ano, ""))
            SQL += " and Mes = ?"
            cmd.Parameters.AddWithValue("@Mes", If(Mes, ""))
            ' Only the first seven characters of CaixaEntrada are matched. Mid(CaixaEntrada, 1, 7)
            ' takes them on the client side. Under SQL Server's rules, SUBSTRING starting at
            ' position 0 with length 8 also yields seven characters, because the position before
            ' the first character counts toward the length. For a CaixaEntrada of ABCDEFGHIJ, both
            ' sides become ABCDEFG.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(CaixaEntrada, 1, 7))

            ' A blank Sequencial drops this filter, widening the delete to all idePgto rows of the
            ' key.
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial = ?"
                cmd.Parameters.AddWithValue("@Sequencial", Sequencial_idePgto)
            End If

            cmd.CommandText = SQL
            ' The delete must run before the cascade below, because the child routines reset cmd's
            ' text and parameters.
            cmd.ExecuteNonQuery()

            ' Passes an empty infoPgto sequence, so the child removes every infoPgto row under
            ' this idePgto, or under all of them when Sequencial_idePgto is blank.
            ExcluiRegistrosIDR4020InfoPgto(Sequencial_idePgto, "")

        Catch ex As OleDbException
            ' A provider error from this routine's own delete is rethrown as a plain Exception
            ' with the database prefix.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            ' Anything else, including the already wrapped exception from a child routine, gets
            ' the Mensagem prefix. A child's database error therefore surfaces as Mensagem:
            ' Mensagem do Banco de Dados: followed by the provider text, and callers never see an
            ' OleDbException.
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            ' The connection does not stay open across calls; a parent with work left after
            ' calling a child relies on the reopen check at the top.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If cmd IsNot Nothing Then
                ' Clearing the shared command's parameters leaves it empty, so whatever uses cmd
                ' next must add its own parameters.
                cmd.Parameters.Clear()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Deletes infoPgto rows for the key, narrowed by the idePgto sequence and, only when that one
    ''' is given, by the row's own Sequencial. It then clears infoProcRet and InfoProcJudIdeAdv rows
    ''' in the same scope. A non-blank Sequencial_infoPgto with a blank Sequencial_idePgto is
    ''' ignored, so all infoPgto rows of the key are deleted. Sequencial_infoPgto is only read when
    ''' Sequencial_idePgto is non-blank, and Sequencial_idePgto must not be Nothing.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4020InfoPgto(Sequencial_idePgto As String, Sequencial_infoPgto As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4020REINFInfoPgto "
            SQL += " where ID = ?"
            cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL += " and Ano = ?"
            cmd.Parameters.AddWithValue("@Ano", If(Ano, ""))
            SQL += " and Mes = ?"
            cmd.Parameters.AddWithValue("@Mes", If(Mes, ""))
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(CaixaEntrada, 1, 7))

            If Sequencial_idePgto.Trim.Length > 0 Then
                ' In this table the parent link is the Sequencial_idePgto column, while Sequencial
                ' is the row's own sequence.
                SQL += " and Sequencial_idePgto = ?"
                cmd.Parameters.AddWithValue("@Sequencial_idePgto", Sequencial_idePgto)

                ' The nesting applies a child key only together with its parent key. For example,
                ' idePgto 3 with a blank infoPgto deletes every infoPgto row under idePgto 3.
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial = ?"
                    cmd.Parameters.AddWithValue("@Sequencial", Sequencial_infoPgto)
                End If

            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Both child tables are cleared with an empty last key, so every infoProcRet and
            ' InfoProcJudIdeAdv row in the same idePgto/infoPgto scope goes. The second call
            ' reopens the connection that the first one closed in its Finally.
            ExcluiRegistrosIDR4020InfoProcRet(Sequencial_idePgto, Sequencial_infoPgto, "")
            ExcluiRegistrosIDR4020InfoProcJudIdeAdv(Sequencial_idePgto, Sequencial_infoPgto, "")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If cmd IsNot Nothing Then
                cmd.Parameters.Clear()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Deletes infoProcRet rows for the key with up to three nested filters: idePgto, then
    ''' infoPgto, then the row's own Sequencial. Each inner filter applies only when every outer one
    ''' is non-blank. This routine calls no further delete.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4020InfoProcRet(Sequencial_idePgto As String, Sequencial_infoPgto As String, Sequencial_infoProcRet As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4020REINFInfoProcRet "
            SQL += " where ID = ?"
            cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL += " and Ano = ?"
            cmd.Parameters.AddWithValue("@Ano", If(Ano, ""))
            SQL += " and Mes = ?"
            cmd.Parameters.AddWithValue("@Mes", If(Mes, ""))
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(CaixaEntrada, 1, 7))

            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = ?"
                cmd.Parameters.AddWithValue("@Sequencial_idePgto", Sequencial_idePgto)

                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = ?"
                    cmd.Parameters.AddWithValue("@Sequencial_infoPgto", Sequencial_infoPgto)


                    If Sequencial_infoProcRet.Trim.Length > 0 Then
                        SQL += " and Sequencial = ?"
                        cmd.Parameters.AddWithValue("@Sequencial", Sequencial_infoProcRet)
                    End If

                End If

            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If cmd IsNot Nothing Then
                cmd.Parameters.Clear()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Deletes InfoProcJudIdeAdv rows with the same three-level nesting as the infoProcRet delete,
    ''' using Sequencial_IdeAdv as the row's own Sequencial. GeraR4020XML reads these rows per
    ''' idePgto/infoPgto pair, which matches the first two levels of this key.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4020InfoProcJudIdeAdv(Sequencial_idePgto As String, Sequencial_infoPgto As String, Sequencial_IdeAdv As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4020REINFInfoProcJudIdeAdv "
            SQL += " where ID = ?"
            cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL += " and Ano = ?"
            cmd.Parameters.AddWithValue("@Ano", If(Ano, ""))
            SQL += " and Mes = ?"
            cmd.Parameters.AddWithValue("@Mes", If(Mes, ""))
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(CaixaEntrada, 1, 7))

            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = ?"
                cmd.Parameters.AddWithValue("@Sequencial_idePgto", Sequencial_idePgto)

                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = ?"
                    cmd.Parameters.AddWithValue("@Sequencial_infoPgto", Sequencial_infoPgto)

                    If Sequencial_IdeAdv.Trim.Length > 0 Then
                        SQL += " and Sequencial = ?"
                        cmd.Parameters.AddWithValue("@Sequencial", Sequencial_IdeAdv)
                    End If

                End If

            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            If cmd IsNot Nothing Then
                cmd.Parameters.Clear()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Writes the R-4020 event for the current header fields to Reinf_eve_R4020.xml under
    ''' MySettingsPathNFeXML, signs it and loads the signed text into XMLEvt. With no declared
    ''' return type the function returns Object. It returns True on success and otherwise throws, so
    ''' it never returns False.
    ''' </summary>
    Public Function GeraR4020XML(MySettingsPathNFeXML As String, GCD As String, Centralizador As String)

        Dim MyFileName As String
        Dim MyFileNameAssinado As String
        MyFileName = MySettingsPathNFeXML & "\Reinf_eve_R4020.xml"
        ' Both names point to the same path, so the signer gets one file name as input and output,
        ' and XMLEvt is read back from that same path.
        MyFileNameAssinado = MySettingsPathNFeXML & "\Reinf_eve_R4020.xml"

        GeraR4020XML = True
        Dim TextWriter As XmlTextWriter = Nothing

        Try

            'Inicia nova geração do arquivo XML
            TextWriter = New XmlTextWriter(MyFileName, Nothing)

            ' The writer was created with Nothing as the encoding, which makes XmlTextWriter write
            ' UTF-8 and leave the encoding attribute out of the declaration. An existing file at
            ' the path is overwritten.
            TextWriter.WriteStartDocument()
            TextWriter.WriteStartElement("Reinf")
            ' Writing xmlns as a plain attribute sets the default namespace, which every later
            ' unprefixed element inherits.
            TextWriter.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt4020PagtoBeneficiarioPJ/v2_01_02")

            'tag evento
            TextWriter.WriteStartElement("evtRetPJ")
            ' The id is the literal ID followed by the ID field; an ID field of 123 gives ID123.
            TextWriter.WriteAttributeString("id", "ID" & Me.ID)

            'tag ideEvento
            TextWriter.WriteStartElement("ideEvento")
            TextWriter.WriteElementString("indRetif", indRetif)
            ' nrRecibo goes out only for indRetif 2 with a non-blank receipt. VB's And evaluates
            ' both sides, so nrRecibo must be non-Nothing even when indRetif is not 2.
            If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
                TextWriter.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' perApur must be text that CDate can parse under the current culture; only its year
            ' and month are emitted.
            TextWriter.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            TextWriter.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            TextWriter.WriteElementString("procEmi", "1")
            TextWriter.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            TextWriter.WriteEndElement()
            '/tag ideEvento

            'tag ideContri
            TextWriter.WriteStartElement("ideContri")
            TextWriter.WriteElementString("tpInsc", Me.tpInsc)
            ' Only the first eight characters of nrInsc are written; a shorter value is written
            ' whole.
            TextWriter.WriteElementString("nrInsc", Mid(Me.nrInsc, 1, 8))
            TextWriter.WriteEndElement()
            '/tag ideContri
            'tag ideEstab
            TextWriter.WriteStartElement("ideEstab")
            TextWriter.WriteElementString("tpInscEstab", Me.tpInscEstab)
            TextWriter.WriteElementString("nrInscEstab", Me.nrInscEstab)

            TextWriter.WriteStartElement("ideBenef")
            ' cnpjBenef is written even when blank. A blank cnpjBenef adds nmBenef, while
            ' ideEvtAdic needs a non-blank cnpjBenef, so the two never appear together.
            TextWriter.WriteElementString("cnpjBenef", Me.cnpjBenef)

            If cnpjBenef.Trim.Length = 0 Then
                TextWriter.WriteElementString("nmBenef", Me.nmBenef)
            End If

            If isenImun.Trim.Length > 0 Then
                TextWriter.WriteElementString("isenImun", Me.isenImun)
            End If

            If cnpjBenef.Trim.Length > 0 Then
                If ideEvtAdic.Trim.Length > 0 Then
                    TextWriter.WriteElementString("ideEvtAdic", Me.ideEvtAdic)
                End If
            End If
            ' The loop below reads DataSetIdePgto after this call. Each row becomes one idePgto
            ' element, and its Sequencial keys every child lookup inside.
            BuscaRegistrosIDR4020IdePgto()

            For Each RowDataSetIdePgto As Data.DataRow In Me.DataSetIdePgto.Tables(0).Rows
                Dim id_pgto As String
                id_pgto = RowDataSetIdePgto.Item("Sequencial").ToString.Trim
                TextWriter.WriteStartElement("idePgto")
                TextWriter.WriteElementString("natRend", RowDataSetIdePgto.Item("natRend").ToString.Trim)
                If RowDataSetIdePgto.Item("observ").ToString.Trim.Length > 0 Then
                    TextWriter.WriteElementString("observ", RowDataSetIdePgto.Item("observ").ToString.Trim)
                End If
                ' DataSetInfoPgto is looked up again for each idePgto with that row's Sequencial,
                ' before the inner loop reads it.
                BuscaRegistrosIDR4020InfoPgto(id_pgto)

                For Each RowDataSetInfoPgto As Data.DataRow In Me.DataSetInfoPgto.Tables(0).Rows

                    Dim id_infopgto As String
                    id_infopgto = RowDataSetInfoPgto.Item("Sequencial").ToString.Trim

                    TextWriter.WriteStartElement("infoPgto")
                    TextWriter.WriteElementString("dtFG", Format(CDate(RowDataSetInfoPgto.Item("dtFG").ToString.Trim), "yyyy-MM-dd"))
                    ' Amounts use the pattern #0.00, so 1234.5 becomes 1234.50 and 0 becomes 0.00.
                    ' The decimal separator comes from the current culture.
                    TextWriter.WriteElementString("vlrBruto", Format(Funcoes.MyVal(RowDataSetInfoPgto.Item("vlrBruto").ToString.Trim), "#0.00"))

                    If RowDataSetInfoPgto.Item("indFciScp").ToString.Trim.Length > 0 Then
                        TextWriter.WriteElementString("indFciScp", RowDataSetInfoPgto.Item("indFciScp").ToString.Trim)
                        TextWriter.WriteElementString("nrInscFciScp", RowDataSetInfoPgto.Item("nrInscFciScp").ToString.Trim)

                        ' percSCP is added only for indFciScp 2 on natRend 12001, and the natRend
                        ' test reads the outer idePgto row.
                        If RowDataSetInfoPgto.Item("indFciScp").ToString.Trim = "2" And RowDataSetIdePgto.Item("natRend").ToString.Trim = "12001" Then
                            TextWriter.WriteElementString("percSCP", RowDataSetInfoPgto.Item("percSCP").ToString.Trim)
                        End If

                    End If

                    ' indJud is written only when it is non-blank and the payment's natRend is
                    ' 11001, 11002 or 11003. In any other case a stored indJud is dropped.
                    If RowDataSetInfoPgto.Item("indJud").ToString.Trim.Length > 0 And (RowDataSetIdePgto.Item("natRend").ToString.Trim = "11001" Or RowDataSetIdePgto.Item("natRend").ToString.Trim = "11002" Or RowDataSetIdePgto.Item("natRend").ToString.Trim = "11003") Then
                        TextWriter.WriteElementString("indJud", RowDataSetInfoPgto.Item("indJud").ToString.Trim)
                    End If


                    If RowDataSetInfoPgto.Item("paisResidExt").ToString.Trim.Length > 0 Then
                        TextWriter.WriteElementString("paisResidExt", RowDataSetInfoPgto.Item("paisResidExt").ToString.Trim)
                    End If

                    ' The block reads the class's retencoes_ fields right after this lookup, so it
                    ' relies on the lookup leaving them filled for the current pair.
                    BuscaRegistroIDR4020Retencoes(id_pgto, id_infopgto)

                    ' The retencoes element appears only if at least one of the ten amounts is
                    ' above zero. Inside it, vlrIR is always written and the others only when
                    ' positive. For example, a base IR of 1000 with IR 0 yields vlrBaseIR 1000.00
                    ' and vlrIR 0.00.
                    If Funcoes.MyVal(retencoes_vlrBaseIR) > 0 Or Funcoes.MyVal(retencoes_vlrIR) > 0 Or Funcoes.MyVal(retencoes_vlrBaseAgreg) > 0 Or Funcoes.MyVal(retencoes_vlrAgreg) > 0 Or Funcoes.MyVal(retencoes_vlrBaseCSLL) > 0 Or Funcoes.MyVal(retencoes_vlrCSLL) > 0 Or Funcoes.MyVal(retencoes_vlrBaseCofins) > 0 Or Funcoes.MyVal(retencoes_vlrCofins) > 0 Or Funcoes.MyVal(retencoes_vlrBasePP) > 0 Or Funcoes.MyVal(retencoes_vlrPP) > 0 Then

                        TextWriter.WriteStartElement("retencoes")

                        If Funcoes.MyVal(retencoes_vlrBaseIR) > 0 Then
                            TextWriter.WriteElementString("vlrBaseIR", Format(Funcoes.MyVal(retencoes_vlrBaseIR), "#0.00"))
                        End If

                        TextWriter.WriteElementString("vlrIR", Format(Funcoes.MyVal(retencoes_vlrIR), "#0.00"))

                        If Funcoes.MyVal(retencoes_vlrBaseAgreg) > 0 Then
                            TextWriter.WriteElementString("vlrBaseAgreg", Format(Funcoes.MyVal(retencoes_vlrBaseAgreg), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrAgreg) > 0 Then
                            TextWriter.WriteElementString("vlrAgreg", Format(Funcoes.MyVal(retencoes_vlrAgreg), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrBaseCSLL) > 0 Then
                            TextWriter.WriteElementString("vlrBaseCSLL", Format(Funcoes.MyVal(retencoes_vlrBaseCSLL), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrCSLL) > 0 Then
                            TextWriter.WriteElementString("vlrCSLL", Format(Funcoes.MyVal(retencoes_vlrCSLL), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrBaseCofins) > 0 Then
                            TextWriter.WriteElementString("vlrBaseCofins", Format(Funcoes.MyVal(retencoes_vlrBaseCofins), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrCofins) > 0 Then
                            TextWriter.WriteElementString("vlrCofins", Format(Funcoes.MyVal(retencoes_vlrCofins), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrBasePP) > 0 Then
                            TextWriter.WriteElementString("vlrBasePP", Format(Funcoes.MyVal(retencoes_vlrBasePP), "#0.00"))
                        End If

                        If Funcoes.MyVal(retencoes_vlrPP) > 0 Then
                            TextWriter.WriteElementString("vlrPP", Format(Funcoes.MyVal(retencoes_vlrPP), "#0.00"))
                        End If

                        TextWriter.WriteEndElement()

                    End If

                    BuscaRegistrosIDR4020InfoProcRet(id_pgto, id_infopgto)

                    ' Each infoProcRet row writes all twelve amounts, zeros included; only codSusp
                    ' is optional.
                    For Each RowDataSetInfoProcRet As Data.DataRow In Me.DataSetInfoProcRet.Tables(0).Rows

                        TextWriter.WriteStartElement("infoProcRet")

                        TextWriter.WriteElementString("tpProcRet", RowDataSetInfoProcRet.Item("tpProcRet").ToString.Trim)
                        TextWriter.WriteElementString("nrProcRet", RowDataSetInfoProcRet.Item("nrProcRet").ToString.Trim)

                        If RowDataSetInfoProcRet.Item("codSusp").ToString.Trim.Length > 0 Then
                            TextWriter.WriteElementString("codSusp", RowDataSetInfoProcRet.Item("codSusp").ToString.Trim)
                        End If

                        TextWriter.WriteElementString("vlrBaseSuspIR", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrBaseSuspIR").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrNIR", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrNIR").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrDepIR", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrDepIR").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrBaseSuspCSLL", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrBaseSuspCSLL").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrNCSLL", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrNCSLL").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrDepCSLL", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrDepCSLL").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrBaseSuspCofins", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrBaseSuspCofins").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrNCofins", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrNCofins").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrDepCofins", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrDepCofins").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrBaseSuspPP", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrBaseSuspPP").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrNPP", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrNPP").ToString.Trim), "#0.00"))
                        TextWriter.WriteElementString("vlrDepPP", Format(Funcoes.MyVal(RowDataSetInfoProcRet.Item("vlrDepPP").ToString.Trim), "#0.00"))

                        TextWriter.WriteEndElement()


                    Next

                    BuscaRegistroIDR4020InfoProcJud(id_pgto, id_infopgto)

                    ' infoProcJud is emitted only when the nrProc field read after the preceding
                    ' lookup is non-blank. Its four leading elements are written as they stand,
                    ' even if blank.
                    If infoProcJud_nrProc.Trim.Length > 0 Then

                        TextWriter.WriteStartElement("infoProcJud")

                        TextWriter.WriteElementString("nrProc", infoProcJud_nrProc)
                        TextWriter.WriteElementString("indOrigRec", infoProcJud_indOrigRec)
                        TextWriter.WriteElementString("cnpjOrigRecurso", infoProcJud_cnpjOrigRecurso)
                        TextWriter.WriteElementString("desc", infoProcJud_desc)

                        ' despProcJud, and the ideAdv rows nested in it, appear only when
                        ' vlrDespCustas is positive, so ideAdv rows are left out whenever the
                        ' costs are zero. The two expense values inside are written as stored
                        ' text, not through #0.00.
                        If Funcoes.MyVal(infoProcJud_vlrDespCustas) > 0 Then

                            TextWriter.WriteStartElement("despProcJud")

                            TextWriter.WriteElementString("vlrDespCustas", infoProcJud_vlrDespCustas)
                            TextWriter.WriteElementString("vlrDespAdvogados", infoProcJud_vlrDespAdvogados)
                            ' Because this call sits inside the despProcJud branch,
                            ' DataSetInfoProcJudIdeAdv is looked up only when that element is
                            ' being written.
                            BuscaRegistrosIDR4020InfoProcJudIdeAdv(id_pgto, id_infopgto)

                            For Each RowDataSetInfoProcJudIdeAdv As Data.DataRow In Me.DataSetInfoProcJudIdeAdv.Tables(0).Rows

                                TextWriter.WriteStartElement("ideAdv")

                                TextWriter.WriteElementString("tpInscAdv", RowDataSetInfoProcJudIdeAdv.Item("tpInscAdv").ToString.Trim)
                                TextWriter.WriteElementString("nrInscAdv", RowDataSetInfoProcJudIdeAdv.Item("nrInscAdv").ToString.Trim)
                                TextWriter.WriteElementString("vlrAdv", Format(Funcoes.MyVal(RowDataSetInfoProcJudIdeAdv.Item("vlrAdv").ToString.Trim), "#0.00"))

                                TextWriter.WriteEndElement()

                            Next

                            TextWriter.WriteEndElement()

                        End If

                        TextWriter.WriteEndElement()

                    End If

                    ' infoPgtoExt depends on a non-blank indNIF read after this lookup. Inside it,
                    ' nifBenef is optional, while relFontPg and frmTribut are always written.
                    BuscaRegistroIDR4020InfoPgtoExt(id_pgto, id_infopgto)

                    If infoPgtoExt_indNIF.Trim.Length > 0 Then

                        TextWriter.WriteStartElement("infoPgtoExt")

                        TextWriter.WriteElementString("indNIF", Me.infoPgtoExt_indNIF)

                        If Not String.IsNullOrWhiteSpace(Me.infoPgtoExt_nifBenef) Then
                            TextWriter.WriteElementString("nifBenef", Me.infoPgtoExt_nifBenef)
                        End If

                        TextWriter.WriteElementString("relFontPg", Me.infoPgtoExt_relFontPg)
                        TextWriter.WriteElementString("frmTribut", Me.infoPgtoExt_frmTribut)

                        ' The address block depends on dscLograd alone. Once dscLograd is present,
                        ' all eight address elements are written, blank ones included.
                        If Me.infoPgtoExt_dscLograd.Trim.Length > 0 Then

                            TextWriter.WriteStartElement("endExt")

                            TextWriter.WriteElementString("dscLograd", Me.infoPgtoExt_dscLograd)
                            TextWriter.WriteElementString("nrLograd", Me.infoPgtoExt_nrLograd)
                            TextWriter.WriteElementString("complem", Me.infoPgtoExt_complem)
                            TextWriter.WriteElementString("bairro", Me.infoPgtoExt_bairro)
                            TextWriter.WriteElementString("cidade", Me.infoPgtoExt_cidade)
                            TextWriter.WriteElementString("estado", Me.infoPgtoExt_estado)
                            TextWriter.WriteElementString("codPostal", Me.infoPgtoExt_codPostal)
                            TextWriter.WriteElementString("telef", Me.infoPgtoExt_telef)

                            TextWriter.WriteEndElement()

                        End If

                        TextWriter.WriteEndElement()

                    End If

                    ' Closes infoPgto; the end after the inner loop closes idePgto.
                    TextWriter.WriteEndElement()

                Next
                TextWriter.WriteEndElement()
            Next
            ' Closes ideBenef, which was opened before the idePgto loop. The ends that follow
            ' close ideEstab, evtRetPJ and the Reinf root, in that order.
            TextWriter.WriteEndElement()
            '/tag ideEstab
            TextWriter.WriteEndElement()

            '/tag evento
            TextWriter.WriteEndElement()
            TextWriter.WriteEndElement()

            ' The file must be closed before signing so that its content is flushed and the signer
            ' can open it.
            TextWriter.Close()

            ' The signer receives the GCD and Centralizador arguments, CaixaEntrada and both
            ' connection strings. It also gets ID, the same value used in the event's id
            ' attribute.
            Dim RFoo As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, Me.ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            RFoo.GerarXMLEnvioLoteAssincronoAssinado(MyFileName, MyFileNameAssinado, ID)
            'Carrega o arquivo para a memoria
            XMLEvt = IO.File.ReadAllText(MyFileNameAssinado)

        Catch ex As Exception
            ' Any failure, including one from the signer or the file read, is rethrown with the
            ' Mensagem prefix, and the original exception type is lost.
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Releases the file if an exception stopped writing midway. The WriteState check skips
            ' a second Close after the normal one.
            If TextWriter IsNot Nothing AndAlso TextWriter.WriteState <> WriteState.Closed Then
                TextWriter.Close()
            End If
        End Try

    End Function

End Class
