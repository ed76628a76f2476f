' Sets up the synchronization form when it loads. Tax flags and robot enablement are read through
' two connection settings, and the form closes itself if the regime or activity flag is blank or
' the chosen inbox is not the reference inbox. The option buttons are then shown, hidden or
' enabled from TSPED, PRD, MySettingsPermSincronizacaoCad and PerfilUsuario. Later steps overwrite
' earlier ones, so the PRD checks near the end take precedence over the TSPED/PRD branch.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.MessageBox


Partial Public Class frmSincro
    Inherits System.Windows.Forms.Form

    Private Sub frmSincro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'carrega Flags Tributarias da CaixaEntradaBase
        Call Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, Me.CaixaEntrada, RegimeTributario, IndAtiv, UF, CaixaEntradaBaseRelacionaProduto, Perfil, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CodContribuicao, False, VincularCaixaEntradaProdutosCB)

        If RegimeTributario.Trim.Length = 0 Or IndAtiv.Trim.Length = 0 Then
            MsgBox("Indicadores de Regime Tributario ou Atividade Ecônomica no Cadastro da Caixa de Entrada Estão Inválidos", MsgBoxStyle.Critical, "MENSAGEM")
            ' Close is queued with BeginInvoke, so it runs on the message loop after Load has
            ' returned.
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
            ' Close does not end this handler, so Exit Sub is what stops the rest of the setup
            ' from running on a form that is being closed.
            Exit Sub
        End If

        'Verirficar se Processamento está Habilitado
        Dim SincSPED As String = ""
        Funcoes.VerificaHabilitacaoRobos(MySettingsConnectionStringMYGASGER, MySettingsIDCentralizador, Me.CaixaEntrada, SincSPED)

        grpTORROREXSpedSinc.Visible = False
        ' Only the exact value "S" can show the group; any other value left in SincSPED keeps it
        ' hidden.
        If SincSPED = "S" Then
            If CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 Then
                grpTORROREXSpedSinc.Visible = True
                grpTORROREXSpedSinc.Enabled = False
            Else
                grpTORROREXSpedSinc.Visible = False
            End If
        End If

        ' And evaluates both sides, but an empty reference inbox still makes the test false. The
        ' inbox comparison is not trimmed.
        If CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 And Me.CaixaEntrada <> CaixaEntradaBaseRelacionaProduto Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais.", MsgBoxStyle.Critical, "MENSAGEM")
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ProgressBar.Visible = False
        lblProgressBar.Visible = False

        optGeneroItens.Checked = False
        optNCM.Checked = False

        optParticipantes.Checked = False
        optPlanoContasReferencial.Checked = False

        lblStatus.Text = "Status:"

        optProduto.Enabled = False
        optImpostos.Enabled = False
        ' Everything is reset to disabled here so that the branches below decide what gets turned
        ' back on.
        grpTORROREXSpedSinc.Enabled = False

        If Me.TSPED = "S" Then

            If Me.TSPED = "S" Then
                optFLV.Enabled = True
            End If

            If MySettingsPermSincronizacaoCad = "S" Then

                optProduto.Enabled = True
                optImpostos.Enabled = True
                If grpTORROREXSpedSinc.Visible = True Then
                    grpTORROREXSpedSinc.Enabled = True
                End If

            End If

        ElseIf PRD = "S" Then

            optParticipantes.Visible = False
            optPlanoContasReferencial.Visible = False
            optProdutoEmitente.Visible = False
            optProduto.Visible = False
            optObservacoes.Visible = False
            optRegrasDePara.Visible = False

            grpTORROREXSpedSinc.Visible = False

            optFLV.Visible = False
            chkFLVDel.Visible = False

            optImpostos.Enabled = True

        End If

        txtCaixaEntradaBaseRelaciona.Text = CaixaEntradaBaseRelacionaProduto
        txtCaixaEntradaBaseRelaciona.ReadOnly = True

        ' This runs after the branches, so TSPED "S" with permission "S" and PRD "N" still ends
        ' with optProduto and optImpostos disabled.
        If txtCaixaEntradaBaseRelaciona.Text.Trim.Length = 0 Or PRD = "N" Then
            optProdutoEmitente.Enabled = False
            optProduto.Enabled = False
        End If

        optImpostos.Checked = False

        If PRD = "N" Then
            optImpostos.Enabled = False
        End If

        ' If PRD is neither "S" nor "N", optImpostos keeps whatever state the branches above gave
        ' it.
        If PRD = "S" Then
            optImpostos.Enabled = True
        End If

        'A determinação devido nestas condições não opção automática de forma isolada
        optOpcoesPublicas_CheckedChanged(sender, e)

        If grpTORROREXSpedSinc.Visible = True Then
            ' The refresh runs only when SincSPED is "S", a reference inbox is set and the PRD
            ' branch did not hide the group.
            btnRefresh_Click(sender, e)
        End If

        optFeriados.Visible = False

        ' An empty profile is treated like profile "2". CkSincPlanilha is shown either way; only
        ' CkSemImpostos differs.
        If PerfilUsuario = "2" Or PerfilUsuario = "" Then
            CkSemImpostos.Visible = True
            CkSincPlanilha.Visible = True
        Else
            CkSemImpostos.Visible = False
            CkSincPlanilha.Visible = True
        End If

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
