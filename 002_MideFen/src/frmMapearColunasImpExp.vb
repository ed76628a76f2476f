' Lets the user split a pipe-delimited set of values between two lists, lstNao and lstSim, for the
' reference shown in lblReferencia. On load, btnRefresh_Click fills the lists from the values
' Customizacao has stored for Referencia. Tipo decides whether those stored values belong on the
' lstNao side ("1") or the lstSim side ("2"). btnSalvar_Click writes the Tipo side back. Closing
' the form leaves the same joined string in ValoresReferenciaCustomizacaoRetornados for the
' caller.
Imports MideFen.Customizacao

Public Class frmMapearColunasImpExp
    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' Pipe-delimited list of every available value. Entries that are not among the stored values
    ''' land in the opposite list.
    ''' </summary>
    Public ValoresCompletos As String = ""
    ''' <summary>
    ''' Any other value leaves both lists empty and returns an empty string.
    ''' </summary>
    Public Tipo As String = "" '1 - Grid NAO Visiveis     2 - Grid Visiveis
    Public Referencia As String = ""
    ''' <summary>
    ''' Set during FormClosing, so the caller reads it after the form closes.
    ''' </summary>
    Public ValoresReferenciaCustomizacaoRetornados As String = ""

    Private Sub frmSPEDCustomizacao_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim i As Int32

        ValoresReferenciaCustomizacaoRetornados = ""
        If Tipo = "1" Then
            For i = 0 To lstNao.Items.Count - 1
                ValoresReferenciaCustomizacaoRetornados += lstNao.Items.Item(i).ToString.Trim & "|"
            Next
            ' Drops the trailing pipe. For example, items A and B give "A|B|", which is 4 long, so
            ' the first 3 characters "A|B" are kept.
            If ValoresReferenciaCustomizacaoRetornados.Trim.Length <> 0 Then
                ValoresReferenciaCustomizacaoRetornados = Mid(ValoresReferenciaCustomizacaoRetornados, 1, ValoresReferenciaCustomizacaoRetornados.Trim.Length - 1)
            End If
        ElseIf Tipo = "2" Then
            For i = 0 To lstSim.Items.Count - 1
                ValoresReferenciaCustomizacaoRetornados += lstSim.Items.Item(i).ToString.Trim & "|"
            Next
            If ValoresReferenciaCustomizacaoRetornados.Trim.Length <> 0 Then
                ValoresReferenciaCustomizacaoRetornados = Mid(ValoresReferenciaCustomizacaoRetornados, 1, ValoresReferenciaCustomizacaoRetornados.Trim.Length - 1)
            End If
        End If
    End Sub

    Private Sub frmSPEDCustomizacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblReferencia.Text = Referencia

        ' Refresh does the first fill, so Referencia, Tipo and the other public fields must be set
        ' before the form loads.
        btnRefresh_Click(sender, e)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim Valores_Referencia As String
        Dim S As Customizacao
        Dim Dados() As String

        S = New Customizacao(ConnectionStringSPED)
        ' The lookup uses the trimmed, upper-cased reference. Blank pieces left after splitting
        ' are skipped below.
        Valores_Referencia = S.TrazValoresReferencia("1", Referencia.Trim.ToUpper)
        Dados = Valores_Referencia.Split("|")

        Dim ValoresCompletos_Array() As String
        ValoresCompletos_Array = ValoresCompletos.Split("|")

        Dim i As Int32
        Dim x As Int32
        Dim z As Int32
        Dim bAchei As Boolean

        lstNao.Items.Clear()
        lstSim.Items.Clear()

        If Tipo = "1" Then 'Nao Visiveis
            For i = 0 To Dados.Length - 1
                If Dados(i).Trim.Length <> 0 Then
                    lstNao.Items.Add(Dados(i))
                End If
            Next

            ' Each complete value with no trimmed, case-insensitive match among the stored values
            ' goes to the other list. For example, stored "a" keeps complete "A" out of lstSim.
            For i = 0 To ValoresCompletos_Array.Length - 1
                bAchei = False
                For x = 0 To Dados.Length - 1
                    If Dados(x).Trim.ToUpper = ValoresCompletos_Array(i).Trim.ToUpper Then
                        bAchei = True
                        Exit For
                    End If
                Next
                If bAchei = False Then
                    lstSim.Items.Add(ValoresCompletos_Array(i))
                End If
            Next
        ElseIf Tipo = "2" Then 'Visiveis
            For z = 0 To Dados.Length - 1
                If Dados(z).Trim.Length <> 0 Then
                    lstSim.Items.Add(Dados(z))
                End If
            Next

            For z = 0 To ValoresCompletos_Array.Length - 1
                bAchei = False
                For x = 0 To Dados.Length - 1
                    If Dados(x).Trim.ToUpper = ValoresCompletos_Array(z).Trim.ToUpper Then
                        bAchei = True
                        Exit For
                    End If
                Next
                If bAchei = False Then
                    lstNao.Items.Add(ValoresCompletos_Array(z))
                End If
            Next
        End If
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
        ' Close raises FormClosing first, so the returned string is built before Dispose runs.
        Me.Dispose()
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click, btnRemover.Click
Inicio:
        ' One handler serves both buttons and tells them apart by the sender's Name at run time.
        ' After each move it restarts at Inicio, because removing an item changes SelectedItems.
        ' It stops once nothing is selected.
        If sender.name = "btnAdicionar" Then
            Dim i As Int32
            For i = 0 To lstNao.SelectedItems.Count - 1
                Dim z = lstNao.SelectedItems.Item(i)
                lstSim.Items.Add(z)
                lstNao.Items.Remove(z)
                GoTo Inicio
            Next
        ElseIf sender.name = "btnRemover" Then
            Dim i As Int32
            For i = 0 To lstSim.SelectedItems.Count - 1
                Dim z = lstSim.SelectedItems.Item(i)
                lstNao.Items.Add(z)
                lstSim.Items.Remove(z)
                GoTo Inicio
            Next
        End If
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim ValoresSimNao As String = ""
        Dim i As Int32

        If Tipo = "1" Then
            For i = 0 To lstNao.Items.Count - 1
                ValoresSimNao += lstNao.Items.Item(i).ToString.Trim & "|"
            Next
        ElseIf Tipo = "2" Then
            For i = 0 To lstSim.Items.Count - 1
                ValoresSimNao += lstSim.Items.Item(i).ToString.Trim & "|"
            Next
        End If
        If ValoresSimNao.Trim.Length <> 0 Then
            ValoresSimNao = Mid(ValoresSimNao, 1, ValoresSimNao.Trim.Length - 1)
        End If

        Dim S As Customizacao
        S = New Customizacao(ConnectionStringSPED)
        ' Stores the joined Tipo-side list in the same pipe format that btnRefresh_Click splits
        ' when reading.
        S.SalvarValoresReferencia("1", Referencia, ValoresSimNao)
    End Sub

End Class
