Public Class frmRFDMonitorConsultaXMLInutil

    ''' <summary>
    ''' Voided NF-e numbers of one inbox and competence.
    ''' </summary>
    Public Modelo As String = ""
    Public UF As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsNomeCentralizador As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public ConnectionStringSPED As String = ""
    Public TSPED As String = ""
    Public OrigemAlterandoData As Boolean = False
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRFDMonitorConsultaXMLInutil_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Modelo: " & Modelo & "   UF: " & UF & "   Caixa de Entrada: " & MySettingsNomeCentralizador & " - " & CaixaEntrada & "   Competência: " & Mes & "/" & Ano
    End Sub

    ''' <summary>
    ''' Saves a range of numbers voided at the SEFAZ (series, first and last number, protocol and
    ''' date, as the portal shows them) in the inbox's voided numbers, in the competence Ano/Mes.
    ''' </summary>
    Private Sub btnSalvarFaixa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarFaixa.Click
        Dim Serie As String = InputBox("Série:", "Números Inutilizados")
        Dim NotaDe As String = InputBox("Número Inicial:", "Números Inutilizados")
        Dim NotaAte As String = InputBox("Número Final:", "Números Inutilizados", NotaDe)
        Dim Protocolo As String = InputBox("Protocolo Sefaz:", "Números Inutilizados")
        Dim DataInutilizacao As String = InputBox("Data da Inutilização:", "Números Inutilizados", Format(Now, "dd/MM/yyyy"))
        If Serie.Trim.Length = 0 Or Not IsNumeric(NotaDe) Or Not IsNumeric(NotaAte) Or Not IsDate(DataInutilizacao) Then
            MsgBox("Faixa Inválida Ou Não Informada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        Dim TotalNotasSalvas As String = "", TotalNotasJaSalvas As String = ""
        Try
            Funcoes.EnviaSQLInutNfe(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.IDCentralizador, Ano, Mes, CaixaEntrada, Serie.Trim, NotaDe, NotaAte, Modelo, Protocolo.Trim, DataInutilizacao, Format(Now, "dd/MM/yyyy HH:mm:ss"), TSPED, TotalNotasSalvas, TotalNotasJaSalvas)
            MsgBox("Números Salvos: " & TotalNotasSalvas & vbNewLine & "Já Existentes: " & TotalNotasJaSalvas, MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Moves a voided number (COD_SIT 05) of this inbox and model to the given date in the SPED
    ''' buffer, in the competence Ano/Mes. Errors reach the caller.
    ''' </summary>
    Public Sub AlteraDataEmissaoNFENFC(ByVal Serie As String, ByVal Numero As String, ByVal DataEmissao As String)
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand("update Buffer_C100 set Ano = ?, Mes = ?, DT_DOC = ? where CaixaEntrada = ? and COD_MOD = ? and COD_SIT = '05' and SER = ? and NUM_DOC = ?", cn)
        cm.Parameters.AddWithValue("@Ano", Ano)
        cm.Parameters.AddWithValue("@Mes", Mes)
        cm.Parameters.AddWithValue("@DT_DOC", Format(CDate(DataEmissao), "yyyy-MM-dd"))
        cm.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
        cm.Parameters.AddWithValue("@COD_MOD", Modelo)
        cm.Parameters.AddWithValue("@SER", Serie.Trim)
        cm.Parameters.AddWithValue("@NUM_DOC", Numero.Trim)
        Try
            cn.ConnectionString = ConnectionStringSPED
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

End Class
