' These partial-class members call the municipal service-tax web service through the generated
' NFSPrefTaubateHomol (homologation) and NFSPrefTaubateProd (production) proxies. The two
' competency methods send a monthly movement declaration with MOVIMENTO_DECL. The note-sending
' method builds one taken-services declaration from the grid's selected rows and sends it with
' SERVICOSTOMADOS. For each row it assigns the key fields to class-level fields, calls
' PopulaDadosGeralNF, and then reads the note values from class fields, so those steps must stay
' in that order. Every method turns any failure into a plain Exception whose text starts with
' "Mensagem: ".
Imports System.Windows
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.Data
Imports System.Security
Imports RalvaNia

Partial Public Class NFServico

    ''' <summary>
    ''' Builds the same movement request as the production method below, but against the
    ''' homologation proxy. The response is kept only in a local variable and is not returned to the
    ''' caller.
    ''' </summary>
    Public Sub PrefeituraTaubateWebServiceCompetenciaHomol(Ano As String, Mes As String, Operacao As String, CodigoUsuario As String, CodigoContribuinte As String, CpfResponsavel As String, NomeResponsavel As String, EMailResponsavel As String)

        Try

            Dim input As New NFSPrefTaubateHomol.in_movimentodecl

            Dim inLogin As New NFSPrefTaubateHomol.in_movimentodeclLogin

            inLogin.CodigoUsuario = CodigoUsuario
            inLogin.CodigoContribuinte = CodigoContribuinte

            input.Login = inLogin

            Dim inMovimento As New NFSPrefTaubateHomol.in_movimentodeclMovimento

            inMovimento.Ano = Ano
            inMovimento.Mes = Mes
            inMovimento.CpfResponsavel = CpfResponsavel
            inMovimento.EMailResponsavel = EMailResponsavel
            inMovimento.NomeResponsavel = NomeResponsavel
            inMovimento.Operacao = Operacao
            ' These flags are fixed whatever Operacao is: every declaration states that no
            ' services were provided and that services were taken.
            inMovimento.PossuiServicosPrestados = "NAO"
            inMovimento.PossuiServicosTomados = "SIM"

            input.Movimento = inMovimento

            Dim retorno As New NFSPrefTaubateHomol.out_movimentodecl

            Dim ws As New NFSPrefTaubateHomol.ws_dcl

            retorno = ws.MOVIMENTO_DECL(input)

            MsgBox("Teste")


        Catch ex As Exception

            ' The new exception carries only the original message text, with no inner exception,
            ' so the original type and stack trace are lost.
            Throw New Exception("Mensagem: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Production variant; the service's answer is returned through the ByRef Mensagem.
    ''' </summary>
    Public Sub PrefeituraTaubateWebServiceCompetenciaProd(Ano As String, Mes As String, Operacao As String, CodigoUsuario As String, CodigoContribuinte As String, CpfResponsavel As String, NomeResponsavel As String, EMailResponsavel As String, ByRef Mensagem As String)

        Try

            Dim input As New NFSPrefTaubateProd.in_movimentodecl

            Dim inLogin As New NFSPrefTaubateProd.in_movimentodeclLogin

            inLogin.CodigoUsuario = CodigoUsuario
            inLogin.CodigoContribuinte = CodigoContribuinte

            input.Login = inLogin

            Dim inMovimento As New NFSPrefTaubateProd.in_movimentodeclMovimento

            inMovimento.Ano = Ano
            inMovimento.Mes = Mes
            inMovimento.CpfResponsavel = CpfResponsavel
            inMovimento.EMailResponsavel = EMailResponsavel
            inMovimento.NomeResponsavel = NomeResponsavel
            inMovimento.Operacao = Operacao
            inMovimento.PossuiServicosPrestados = "NAO"
            inMovimento.PossuiServicosTomados = "SIM"

            input.Movimento = inMovimento

            Dim retorno As New NFSPrefTaubateProd.out_movimentodecl

            Dim ws As New NFSPrefTaubateProd.ws_dcl

            retorno = ws.MOVIMENTO_DECL(input)

            ' Appends rather than replaces, so a caller can gather replies from several calls in
            ' one string. For example, "" becomes "<Retorno> - <MensagemErro>".
            Mensagem = Mensagem & retorno.Retorno & " - " & retorno.MensagemErro

        Catch ex As Exception

            Throw New Exception("Mensagem: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Sends all selected grid rows as one declaration in a single service call and writes the
    ''' protocol and any per-note errors into Mensagem.
    ''' </summary>
    Public Sub PrefeituraTaubateWebServiceEnviaNotaProd(Ano As String, Mes As String, Operacao As String, CodigoUsuario As String, CodigoContribuinte As String, CpfResponsavel As String, NomeResponsavel As String, EMailResponsavel As String, dtg As DataGridView, ByRef Mensagem As String)

        Try

            Dim input As New NFSPrefTaubateProd.in_dectomados

            Dim inLogin As New NFSPrefTaubateProd.in_dectomadosLogin

            inLogin.CodigoContribuinte = CodigoContribuinte
            inLogin.CodigoUsuario = CodigoUsuario

            input.Login = inLogin

            '''' movimento
            Dim inMovimento As New NFSPrefTaubateProd.in_dectomadosMovimento

            inMovimento.Ano = Ano
            inMovimento.Mes = Mes

            input.Movimento = inMovimento

            '''' declaração
            Dim dec As New NFSPrefTaubateProd.DeclaracaoTomados
            dec.Versao = "1.00"

            ' Sized to the number of selected rows. With none selected the array is empty, the
            ' loop does not run and the declaration reports zero included notes.
            Dim notasFiscais(dtg.SelectedRows.Count - 1) As NFSPrefTaubateProd.DeclaracaoTomadosNota

            Dim dados As System.Data.DataSet
            Dim codigoservico As String

            ' The position i in SelectedRows becomes IdentificadorNota (i + 1), which is the
            ' number the service's error lines refer to.
            For i = 0 To dtg.SelectedRows.Count - 1

                CaixaEntrada = CaixaEntrada
                ' If a cell's Value is Nothing, ToString throws and the whole batch fails before
                ' anything is sent.
                IND_OPER = dtg.SelectedRows(i).Cells("IND_OPER").Value.ToString.Trim
                IND_EMIT = dtg.SelectedRows(i).Cells("IND_EMIT").Value.ToString.Trim
                COD_PART = dtg.SelectedRows(i).Cells("COD_PART").Value.ToString.Trim
                COD_SIT = dtg.SelectedRows(i).Cells("COD_SIT").Value.ToString.Trim
                SER = dtg.SelectedRows(i).Cells("SER").Value.ToString.Trim
                OSUB = dtg.SelectedRows(i).Cells("SUB").Value.ToString.Trim
                ' The note number is taken from the NUM_DOC_EXCLUIR column; CInt below throws if
                ' that text is not numeric.
                NUM_DOC = dtg.SelectedRows(i).Cells("NUM_DOC_EXCLUIR").Value.ToString.Trim

                ' A fresh DataSet is used for each row before PopulaDadosGeralNF runs with the key
                ' fields just assigned.
                dados = New System.Data.DataSet
                PopulaDadosGeralNF(dados, False)

                '''' nota
                Dim nf As New NFSPrefTaubateProd.DeclaracaoTomadosNota

                '''' dados nota
                Dim dn As New NFSPrefTaubateProd.DeclaracaoTomadosNotaDadosNota
                dn.DataEmissao = DT_DOC
                dn.DataPrestacaoServico = DT_DOC
                dn.Numero = CInt(NUM_DOC)
                dn.RpsNumero = 0
                dn.RpsSerie = ""
                dn.Serie = SER
                ' Situation depends only on the withheld tax. For example, ISS_RET 12.5 gives "1"
                ' and ISS_RET 0 gives "5".
                dn.Situacao = IIf(ISS_RET > 0, "1", "5")
                dn.TipoNF = "NFS"

                nf.DadosNota = dn


                '''' dados prestador
                Dim dadosParticipante As Participante = New Participante(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

                dadosParticipante.PesquisaDadosParticipante(COD_PART)

                Dim pr As New NFSPrefTaubateProd.DeclaracaoTomadosNotaDadosPrestador

                ' Bairro, CEP, Endereco, Nro and RazaoSocial are trimmed and would throw if
                ' Nothing. Complemento and CodigoCidade are passed as they are.
                pr.Bairro = dadosParticipante.Bairro.Trim
                pr.Cep = dadosParticipante.CEP.Trim
                pr.CodIbgeMunicipio = dadosParticipante.CodigoCidade
                pr.ComplementoEndereco = dadosParticipante.Complemento
                pr.CpfCnpjPrestador = COD_PART
                pr.InscricaoMunicipal = ""
                pr.Logradouro = dadosParticipante.Endereco.Trim
                pr.NumeroEndereco = dadosParticipante.Nro.Trim
                pr.RazaoSocial = dadosParticipante.RazaoSocial.Trim
                ' Every provider is sent as a legal entity ("J"), with an empty municipal
                ' registration.
                pr.TipoPessoa = "J"
                nf.DadosPrestador = pr

                nf.IdentificadorNota = i + 1

                '''' local prestação servico
                Dim lps As New NFSPrefTaubateProd.DeclaracaoTomadosNotaLocalPrestacaoServico
                lps.CodIbgeMunPrestacao = dadosParticipante.CodigoCidade

                nf.LocalPrestacaoServico = lps

                nf.OperacaoNota = "I"


                '''' servico
                Dim servico As New NFSPrefTaubateProd.DeclaracaoTomadosNotaServico
                servico.AliqISS = Aliq_ISS
                servico.BaseCalculo = VL_DOC
                ' Formats the service code as "NN.NN". For example, "702" is padded to "0702" and
                ' becomes "07.02". A code longer than four characters keeps only its first four,
                ' so "14015" becomes "14.01". A code that is Nothing would throw here.
                codigoservico = Cod_Servico.PadLeft(4, "0"c)
                codigoservico = codigoservico.Substring(0, 2) & "." & codigoservico.Substring(2, 2)

                servico.CodigoServico = codigoservico
                ' Due tax is always sent as 0, and both the base and the note value are VL_DOC.
                servico.ISSDevido = 0
                servico.ISSRetido = ISS_RET
                servico.Observacao = ""
                servico.ValorDeducao = VL_DESC
                servico.ValorNota = VL_DOC

                nf.Servico = servico

                notasFiscais.SetValue(nf, i)

            Next

            dec.NotasFiscais = notasFiscais

            '''' registro totalizacao
            Dim retotal As New NFSPrefTaubateProd.DeclaracaoTomadosRegistroTotalizacao

            ' Totals report only inclusions, and that count equals the number of notes built
            ' above.
            retotal.QtdNfeAlteradas = "0"
            retotal.QtdNfeExcluidas = "0"
            retotal.QtdNfeIncluidas = dtg.SelectedRows.Count

            dec.RegistroTotalizacao = retotal


            input.DeclaracaoTomados = dec


            Dim retorno As New NFSPrefTaubateProd.out_decltomados

            Dim ws As New NFSPrefTaubateProd.ws_dcl

            retorno = ws.SERVICOSTOMADOS(input)

            ' Unlike the competency method, this replaces any earlier content of Mensagem. Two
            ' line breaks separate the header from the per-note errors.
            Mensagem = "PROTOCOLO: " & retorno.Protocolo & " - " & retorno.Retorno
            Mensagem = Mensagem & vbNewLine
            Mensagem = Mensagem & vbNewLine
            ' Each error line is "IdentificadorNota - text". If the response carries no
            ' Mensagens array, no error lines are added.
            For i = 0 To If(retorno.Mensagens Is Nothing, -1, retorno.Mensagens.Length - 1)
                Dim msg As New NFSPrefTaubateProd.out_decltomadosMensagemErro
                msg = retorno.Mensagens(i)
                Mensagem = Mensagem & CStr(msg.IdentificadorNota) & " - " & msg.Mensagem
                Mensagem = Mensagem & vbNewLine
            Next


        Catch ex As Exception

            ' Any failure, from the grid, the participant lookup or the service, reaches the
            ' caller only as message text.
            Throw New Exception("Mensagem: " & ex.Message)

        End Try


    End Sub

End Class
