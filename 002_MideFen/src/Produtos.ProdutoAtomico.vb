' Runs two checks on the ProdutosAtomicos table in the SPED database, both through the class's
' shared connection, command and reader fields. Each check opens the connection if it is closed
' and runs a query with the same product code bound to both placeholders. It closes the connection
' in Finally, so the connection is closed again after every call. On any exception a message box
' is shown and the method returns False.
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class Produtos
#Region "PLU_PRODUTO"
#Region "Validação"
    ''' <summary>
    ''' Returns True when a different product lists this code as one of its atomic items. If several
    ''' rows match, each Read overwrites ProdutoAssociado, so only the last product read is
    ''' returned.
    ''' </summary>
    Public Function ProdutoAtomicoCadastradoComoProdutoAtomicoEmOutroProduto(ByVal Produto As String, ByRef ProdutoAssociado As String) As Boolean
        '=============================================================================
        ' FINALIDADE: Verifica se o Produto Atômico já é um Produtos Atômicos em outro Produto
        ' PARAMETROS:  
        'Produto= PLU ou EAN
        ' RETORNO:    true ou false
        '=============================================================================
        ProdutoAtomicoCadastradoComoProdutoAtomicoEmOutroProduto = False
        Try
            ' Cleared before the query runs, so the caller gets an empty string when nothing
            ' matches or when the query fails.
            ProdutoAssociado = ""
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT Produto FROM ProdutosAtomicos (nolock)"
            SQL = SQL & " where "
            SQL = SQL & " COD_ITEM_ATOMICO = ?"
            SQL = SQL & " and Produto <> ?"
            ' Rows where a product is its own atomic item are left out here;
            ' ProdutoAtomicoPossuiProdutoAtomicoComMesmoCodigo checks that case.
            SQL = SQL & " and Produto <> COD_ITEM_ATOMICO "
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, not by name, so these calls must stay in
            ' the same order as the placeholders. With Produto "123" the query becomes
            ' COD_ITEM_ATOMICO = '123' and Produto <> '123'.
            cmd.Parameters.AddWithValue("@COD_ITEM_ATOMICO", Produto)
            cmd.Parameters.AddWithValue("@Produto", Produto)
            RS = cmd.ExecuteReader
            Do While RS.Read
                ProdutoAssociado = RS("Produto").ToString.Trim
                ProdutoAtomicoCadastradoComoProdutoAtomicoEmOutroProduto = True
            Loop
            RS.Close()

        Catch ex As Exception
            MsgBox("Erro ao Verificar se o Produto está cadastrado como Produto Atômico em outro Produto: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' The shared command is cleared so the next query run on it does not carry these two
            ' values.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when one row has both Produto and COD_ITEM_ATOMICO equal to the given
    ''' code, meaning the product is listed as its own atomic item.
    ''' </summary>
    Public Function ProdutoAtomicoPossuiProdutoAtomicoComMesmoCodigo(ByVal Produto As String) As Boolean
        '=============================================================================
        ' FINALIDADE: Verifica se o Produto Principal possui um Produto Atômico com o mesmo Código
        ' PARAMETROS:  
        'Produto= PLU ou EAN
        ' RETORNO:    true ou false
        '=============================================================================
        ProdutoAtomicoPossuiProdutoAtomicoComMesmoCodigo = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT Produto FROM ProdutosAtomicos (nolock)"
            SQL = SQL & " where "
            SQL = SQL & " COD_ITEM_ATOMICO = ?"
            SQL = SQL & " and Produto = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@COD_ITEM_ATOMICO", Produto)
            cmd.Parameters.AddWithValue("@Produto", Produto)
            RS = cmd.ExecuteReader
            ' One row is enough to decide, so the reader is not looped.
            If RS.Read Then
                ProdutoAtomicoPossuiProdutoAtomicoComMesmoCodigo = True
            End If
            RS.Close()

        Catch ex As Exception
            MsgBox("Erro ao Verificar se o Produto Principal possui um Produto Atômico com o mesmo Código do Produto Principal: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
#End Region
#End Region


End Class
