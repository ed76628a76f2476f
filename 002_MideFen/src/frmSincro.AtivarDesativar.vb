Partial Public Class frmSincro
    Inherits System.Windows.Forms.Form

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim stFLV As String = "" '= FLV/SINC?
        Dim stBloqueio As String = "" '= Bloqueio
        Dim stUltimaDataHora As String = "" '= Ultima Data/Hora
        Dim stUltimoUsuario As String = "" 'Ultimo Usuario
        ' Mode "C" passes an empty user, unlike the "S" call, which passes the login.
        [Funcoes].GestaoStatusTORROREXSpedSinc(MySettingsConnectionStringSPED, CaixaEntradaBaseRelacionaProduto, "C", stFLV, stBloqueio, stUltimaDataHora, stUltimoUsuario, "")

        ' Both buttons start disabled so only the branch matching the current state re-enables
        ' one. When blocked or on an unrecognised flag, neither is enabled.
        btnAtivar.Enabled = False
        btnDesativar.Enabled = False

        ' SELECIONANDO CARINHA DE STATUS APÓS REFRESH
        If stBloqueio = "N" Then
            ' The block test comes first, so a blocked status shows yellow whatever the FLV value
            ' is.
            [pbxStatus].Image = [pbxAmarelo].Image
        ElseIf stFLV = "A" Then
            [pbxStatus].Image = [pbxVerde].Image
            btnDesativar.Enabled = True
        ElseIf stFLV = "D" Then
            [pbxStatus].Image = [pbxVermelho].Image
            btnAtivar.Enabled = True
        End If

        lblflagTORROREXSpedSincUltimaDataHora.Text = stUltimaDataHora.Trim
        lblflagTORROREXSpedSincUltimoUsuario.Text = stUltimoUsuario.Trim
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and the sender's name picks the value written.
    ''' </summary>
    Private Sub btnAtivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtivar.Click, btnDesativar.Click
        ' Checked before any write, so the historical database is never changed from here.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim stFLV As String = "" '= FLV/SINC? (Prepara variáveis para guardar informações capturadas no Select, além de preparar variável com o novo valor a ser setado na tabela)
        Dim stBloqueio As String = "" '= Bloqueio
        Dim stUltimaDataHora As String = "" '= Ultima Data/Hora
        Dim stUltimoUsuario As String = "" 'Ultimo Usuario

        If [sender].Name = "btnAtivar" Then
            stFLV = "A"
        ElseIf [sender].Name = "btnDesativar" Then
            stFLV = "D"
        End If

        stBloqueio = "" 'Não faço alterações no bloqueio, pela aplicação, estabelecendo o control ALTERAR Bloqueio (dbatual.TORROREXSpedSincControleAlterarBloqueio) LOCAL
        Dim blRetorno As Boolean = [Funcoes].GestaoStatusTORROREXSpedSinc(MySettingsConnectionStringSPED, CaixaEntradaBaseRelacionaProduto, "S", stFLV, stBloqueio, stUltimaDataHora, stUltimoUsuario, MySettingsUsuarioLogin)

        If blRetorno = True Then
            ' Re-reads the status only on success, so the picture and buttons follow the stored
            ' state.
            btnRefresh_Click(sender, e)
        End If

    End Sub

    Private Sub optFLV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFLV.CheckedChanged
        ' Clearing the tick here means a hidden checkbox never stays ticked.
        chkFLVDel.Visible = False
        chkFLVDel.Checked = False
        If optFLV.Checked = True Then
            chkFLVDel.Visible = True
        End If
    End Sub

End Class
