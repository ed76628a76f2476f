''' <summary>
''' A Windows form for maintaining pairs of service code and income code. On load it fills the
''' income-code combo and then the grid, and every refresh returns the form to insert mode with
''' empty fields. The shared field Acao holds the mode: "I" after Novo or a refresh, and "A" once a
''' grid cell is entered. Consistencia and Salvar both branch on that mode. Every action builds a
''' new rules object from the public connection fields, so callers must set those fields before the
''' form loads.
''' </summary>
Public Class FrmCodigoServicoCodigoRendimento
    Dim Funcoes As TORROREXMonitorFuncoes = New TORROREXMonitorFuncoes
    ''' <summary>
    ''' These public fields are passed into every TORROREXCodigoServicoCodigoRendimento constructor
    ''' call in this form.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsEstaServidorHistorico As String = ""
    Public MySettingsExercicioEscolhido As String = ""
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' "I" means insert and "A" means alter; btnSalvar treats any value other than "I" as alter.
    ''' </summary>
    Dim Acao As String = ""

    Private Sub TORROREXCodigoServicoCodigoRendimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'adiciona as naturezas de rendimento no Combo
            Dim r4020 As New R4020Funcoes
            ' The combo is filled before the grid loads, so CellEnter can match grid values
            ' against its items.
            r4020.CriaComboNatRend(Nothing, cmbCodigoRendimento)
            ' Clearing the selection leaves no income code preselected; Consistencia rejects index
            ' -1.
            cmbCodigoRendimento.SelectedIndex = -1

            ' The refresh handler is reused, so loading also ends in insert mode.
            btnRefresh_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try

            Dim regras As New TORROREXCodigoServicoCodigoRendimento(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
            ' Later code reads the cells "ID", "CodigoServico" and "CodigoRendimento" by name, so
            ' the grid filled here must have those columns.
            regras.PopularGrid(DataGridCodigos, "", "")
            regras.FormataDataGridView(DataGridCodigos)

            ' After every reload the fields are cleared and the mode is reset to insert, so a
            ' stale selection can't be altered by mistake.
            btnNovo_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        Acao = "I"

        LimpaTela()

    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Try

            ' Consistencia shows its own message box when validation fails.
            If Not Consistencia() Then Exit Sub

            Dim regras As New TORROREXCodigoServicoCodigoRendimento(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)

            ' In insert mode this is an empty string, because LimpaTela cleared txtID.
            regras.ID = txtID.Text.Trim()
            regras.CodigoServico = txtCodigoServico.Text.Trim()
            ' SelectedValue is not Nothing here only because Consistencia already rejected
            ' SelectedIndex -1.
            regras.CodigoRendimento = cmbCodigoRendimento.SelectedValue.ToString()
            regras.UsuarioManutencao = MySettingsUsuarioLogin

            If Acao = "I" Then
                If Not regras.IncluirRegistro() Then
                    MsgBox("Não foi possível Incluir o Registro", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            Else
                If Not regras.AlterarRegistro() Then
                    MsgBox("Não foi possível Alterar o Registro", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End If

            MsgBox("Registro salvo com sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            ' A successful save reloads the grid and returns the form to insert mode.
            btnRefresh_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try

            ' txtID is filled only by CellEnter, so it stays empty until a row is picked after
            ' Novo or a refresh.
            If txtID.Text.Trim().Length = 0 Then
                MsgBox("Nenhum Registro selecionado para ser excluído!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            Dim regras As New TORROREXCodigoServicoCodigoRendimento(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
            regras.ID = txtID.Text
            If Not regras.ExcluirRegistroPorID() Then
                MsgBox("Não foi possível Excluir o registro!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            MsgBox("Registro excluído com sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            btnRefresh_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Public Function Consistencia() As Boolean

        Consistencia = False

        ' Both required fields are checked in insert and alter mode alike.
        If Acao = "I" Or Acao = "A" Then
            If txtCodigoServico.Text.Trim().Length = 0 Then
                MsgBox("Código de Serviço não informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
            If cmbCodigoRendimento.SelectedIndex = -1 Then
                MsgBox("Código de Rendimento não informado!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If

        'não permite inserir mais de um Código de Rendimento para o mesmo Código de Serviço
        If Acao = "I" OrElse (Acao = "A" AndAlso (DataGridCodigos.CurrentRow Is Nothing OrElse Not txtCodigoServico.Text.Trim() = DataGridCodigos.CurrentRow.Cells("CodigoServico").Value.ToString().Trim())) Then
            Dim regras As New TORROREXCodigoServicoCodigoRendimento(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
            regras.CodigoServico = txtCodigoServico.Text.Trim()
            ' A non-empty result means that service code is already linked to an income code.
            If Not regras.SelecionarCodigoRendimentoPeloCodigoServico() = "" Then
                MsgBox("Já existe cadastrado este Código de Serviço para um Código de Rendimento!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If

        Consistencia = True
    End Function

    Public Sub LimpaTela()

        txtID.Text = ""
        txtCodigoServico.Text = ""
        cmbCodigoRendimento.SelectedIndex = -1
        txtCodigoServico.Focus()

    End Sub

    Private Sub DataGridCodigos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridCodigos.CellEnter

        ' Entering a header cell gives RowIndex -1, which has no data row behind it.
        If e.RowIndex < 0 Then Exit Sub

        txtID.Text = DataGridCodigos.Rows(e.RowIndex).Cells("ID").Value.ToString().Trim
        txtCodigoServico.Text = DataGridCodigos.Rows(e.RowIndex).Cells("CodigoServico").Value.ToString().Trim
        ' If the stored income code can't be selected in the combo, the catch clears the selection
        ' instead of failing.
        Try
            cmbCodigoRendimento.SelectedValue = DataGridCodigos.Rows(e.RowIndex).Cells("CodigoRendimento").Value.ToString().Trim
        Catch ex As Exception
            cmbCodigoRendimento.SelectedIndex = -1
        End Try

        ' Picking a row switches the form to alter mode for the ID that was just loaded.
        Acao = "A"

    End Sub
End Class
