' Lets the user choose which grid columns are shown by moving names between two list boxes, one
' for shown columns (SIM) and one for hidden ones (NAO). The caller fills arrMostrarSIM, usually
' through MontaEstruturaFiltros, before the form loads, and Load copies both arrays into the
' lists. On exit, both arrays are rebuilt from the lists so the caller can read them after the
' form closes.
#Region "IMPORTS"

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports DocumentFormat.OpenXml.Wordprocessing


#End Region

Public Class frmSuperFiltroColunas

#Region "DECLARACAO DE VARIAVEIS"

    ''' <summary>
    ''' Names of hidden columns; left as Nothing when that list is empty, which the Load handler
    ''' accepts.
    ''' </summary>
    Public arrMostrarNAO() As String
    Public arrMostrarSIM() As String

#End Region

#Region "EVENTOS E METODOS"

    ''' <summary>
    ''' Both arrays must be set before the form is shown, since this handler is the only place the
    ''' lists are filled from them.
    ''' </summary>
    Private Sub frmNFE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lstMostrarSIM.Items.Clear()
        If Not arrMostrarSIM Is Nothing Then
            For i As Integer = 0 To arrMostrarSIM.Length() - 1
                lstMostrarSIM.Items.Add(arrMostrarSIM(i).Trim)
            Next
        End If

        lstMostrarNAO.Items.Clear()
        If Not arrMostrarNAO Is Nothing Then
            For i As Integer = 0 To arrMostrarNAO.Length() - 1
                lstMostrarNAO.Items.Add(arrMostrarNAO(i).Trim)
            Next
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Runs once per selected item; each pass moves the item at SelectedIndex, the lowest
        ' selected one, and removing it shifts the remaining selection.
        For i As Integer = 0 To lstMostrarSIM.SelectedItems.Count - 1
            lstMostrarNAO.Items.Add(lstMostrarSIM.Text)
            lstMostrarSIM.Items.RemoveAt(lstMostrarSIM.SelectedIndex)
        Next
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        For i As Integer = 0 To lstMostrarNAO.SelectedItems.Count - 1
            lstMostrarSIM.Items.Add(lstMostrarNAO.Text)
            lstMostrarNAO.Items.RemoveAt(lstMostrarNAO.SelectedIndex)
        Next
    End Sub

    ''' <summary>
    ''' Example: columns "Id" and "Nome" give "Id|Nome|", which is cut to "Id|Nome" and split into
    ''' {"Id","Nome"}; with no columns the result is a single empty string.
    ''' </summary>
    Public Sub MontaEstruturaFiltros(ByRef dtgView As DataGridView)
        Dim strColunasVisiveis As String = ""
        For i As Integer = 0 To dtgView.Columns.Count - 1
            strColunasVisiveis &= dtgView.Columns(i).Name & "|"
        Next
        If strColunasVisiveis.Trim.Length <> 0 Then
            strColunasVisiveis = Mid(strColunasVisiveis, 1, strColunasVisiveis.Trim.Length - 1)
        End If

        arrMostrarSIM = strColunasVisiveis.Split("|"c)

    End Sub

    Private Sub btnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSair.Click
        'MONTA ARRAY 
        If lstMostrarSIM.Items.Count = 0 Then
            ' Exiting here also keeps the Mid call below from getting a length of -1.
            MsgBox("Selecione pelo menos 1 coluna para ser Mostrada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        '-- ARRAY SIM
        Dim strColunasVisiveis As String = ""
        For i As Integer = 0 To lstMostrarSIM.Items.Count - 1
            strColunasVisiveis &= lstMostrarSIM.Items(i).ToString.Trim & "|"
        Next
        strColunasVisiveis = Mid(strColunasVisiveis, 1, strColunasVisiveis.Trim.Length - 1)
        arrMostrarSIM = strColunasVisiveis.Split("|"c)

        '-- ARRAY NAO
        strColunasVisiveis = ""
        For i As Integer = 0 To lstMostrarNAO.Items.Count - 1
            strColunasVisiveis &= lstMostrarNAO.Items(i).ToString.Trim & "|"
        Next
        ' An empty hidden list sets the array to Nothing rather than splitting an empty string.
        If strColunasVisiveis.Trim.Length <> 0 Then
            strColunasVisiveis = Mid(strColunasVisiveis, 1, strColunasVisiveis.Trim.Length - 1)
            arrMostrarNAO = strColunasVisiveis.Split("|"c)
        Else
            arrMostrarNAO = Nothing
        End If

        Me.Close()

    End Sub

#End Region

End Class
