''' <summary>
''' Tax review screen of one inbox. The caller sets the public fields before showing the form. Load
''' then writes the inbox, UF and activity into lblInfo. Each pick in cmbRevisao builds a new
''' Produtos from the three connection strings, copies PRD and TSPED onto it and fills DataGridView1
''' through one of seven fill methods.
''' </summary>
Public Class frmProdutoRevisao

    ''' <summary>
    ''' Tax review of the product register of one inbox.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringSPED As String = ""
    Public NomeDatabaseSPED As String = ""
    Public PRD As String = ""
    Public INTE As String = ""
    Public TSPED As String = ""
    Public WSProducaoPRD As String = ""
    Public UF As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public IndAtiv As String = ""
    Public RegimeEspecialICMS As String = ""
    Public RegimeBenefEspICMS As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the product register with the taxes of the chosen review, as of today.
    ''' </summary>
    Private Sub cmbRevisao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRevisao.SelectedIndexChanged
        ' A new Produtos is built on every selection, so changes to PRD, TSPED or the connection
        ' strings made before a pick take effect on that pick.
        Dim p As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        p.PRD = PRD
        p.TSPED = TSPED
        ' The reference date is today's date as day/month/year text. For example, 15 March 2024
        ' becomes "15/03/2024", and the same date goes to every fill method.
        Dim DataBase As String = Strings.Format(Now, "dd/MM/yyyy")
        ' Only indexes 0 to 6 match a Case. Any other index, such as -1 when the selection is
        ' cleared, fills nothing, so DataGridView1 keeps its previous rows.
        Select Case cmbRevisao.SelectedIndex
            Case 0 : p.PopulaGridRevisaoTributariaIndustriaLR(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 1 : p.PopulaGridRevisaoTributariaAtacadoLR(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 2 : p.PopulaGridRevisaoTributariaVarejoLR(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 3 : p.PopulaGridRevisaoTributariaIndustriaLP(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 4 : p.PopulaGridRevisaoTributariaAtacadoLP(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 5 : p.PopulaGridRevisaoTributariaVarejoLP(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
            Case 6 : p.PopulaGridRevisaoTributariaSimplesNacional(DataGridView1, DataBase, "", "", "", "", False, IndAtiv)
        End Select
    End Sub

    Private Sub frmProdutoRevisao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the stored fields are read here, so any of CaixaEntrada, UF or IndAtiv left unset
        ' shows as blank text.
        lblInfo.Text = "Caixa de Entrada: " & CaixaEntrada & "   UF: " & UF & "   Atividade: " & IndAtiv
    End Sub

End Class
