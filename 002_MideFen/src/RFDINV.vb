' Keeps five code-and-description lookup tables (department, sector, family, group, subgroup) in
' an SQL Server database over OLE DB, with select, insert, update, delete and grid-load operations
' for each. All methods share one connection, one command and the public fields CodigoGrupo,
' Codigo and Descricao, which serve as both input and output. A caller sets those fields, calls a
' method and checks its Boolean. Each method opens the connection if it is closed and closes it in
' Finally. Errors are shown in a message box instead of being thrown, so False (or, for the grid
' subs, no visible change) is the only failure signal.
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class RFDINV
    ''' <summary>
    ''' Created with the instance but not referenced by any method in this class.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' The one connection used by every method. It is opened on demand at the start of each method
    ''' and closed in Finally, so between calls it is normally closed.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' One command object reused by every method. That is why each method resets CommandText and
    ''' clears Parameters before adding its own values.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' Replaced with a new instance on every grid load. The grid that was last bound keeps a
    ''' reference to it as its DataSource.
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Holds the reader only during a Select method, which closes it before returning.
    ''' </summary>
    Dim RS As OleDbDataReader


    ''' <summary>
    ''' Scratch buffer for the statement being built. Every method overwrites it from scratch with
    ''' "SQL =" before appending.
    ''' </summary>
    Dim SQL As String

    Dim ConnectionStringSPED As String = ""

    ''' <summary>
    ''' Parent group code. It is used only by the subgroup insert, the subgroup grid filter and the
    ''' first delete in ExcluirRegistroGrupo.
    ''' </summary>
    Public CodigoGrupo As String = ""
    ''' <summary>
    ''' Key of the record being read, inserted, updated or deleted. Which table's key column it
    ''' matches depends on the method called.
    ''' </summary>
    Public Codigo As String = ""
    ''' <summary>
    ''' Input to the insert and update methods, where it is upper-cased on the way out. It is also
    ''' the output of the Select methods, trimmed on the way in.
    ''' </summary>
    Public Descricao As String = ""

    ''' <summary>
    ''' Only stores the connection string and binds the shared command to the connection. Nothing is
    ''' opened here, so a bad connection string surfaces on the first method call.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED

        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB

    End Sub

    ''' <summary>
    ''' Loads the description for Codigo from CadDepartamento into Descricao. True means the query
    ''' ran, not that a row was found.
    ''' </summary>
    Public Function SelectRegistroDepartamento() As Boolean
        SelectRegistroDepartamento = False
        Try
            ' Only opens when Closed, so a connection left in any other state is passed straight
            ' to the command, whose execution would then fail and be reported below.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' (NOLOCK) is an SQL Server table hint that reads without taking shared locks, so a
            ' row from an uncommitted transaction can be returned.
            SQL = "SELECT Departamento, Descricao FROM CadDepartamento (NOLOCK) "
            SQL += "WHERE Departamento = ?"

            cmd.CommandText = SQL
            ' The command is shared, so parameters left by the previous call must be removed.
            ' Otherwise they stay in the collection ahead of the new ones and shift the positional
            ' binding.
            cmd.Parameters.Clear()
            ' OLE DB binds "?" markers by position, not by name. The "@Departamento" name is only
            ' a label, and the order of AddWithValue calls must match the order of "?" in the SQL.
            cmd.Parameters.AddWithValue("@Departamento", Codigo)

            RS = cmd.ExecuteReader

            ' If no row matches, Descricao keeps whatever value it had before. For example, with
            ' Descricao = "OLD" and a Codigo that does not exist, the method returns True and
            ' Descricao is still "OLD". Clear it before calling if that matters.
            If RS.Read = True Then
                Descricao = RS("Descricao").ToString.Trim
            End If

            ' The reader is closed while the connection is still open. The connection itself is
            ' closed afterwards in Finally.
            RS.Close()

            SelectRegistroDepartamento = True

        Catch ex As OleDbException
            ' A database error is shown to the user and swallowed. The function result stays False
            ' from the first assignment above.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error alike, so the connection is back to closed whichever
            ' way the method ends.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Inserts Codigo and Descricao as a new CadDepartamento row. If the database rejects it, for
    ''' example on a duplicate key, the OleDbException is shown and the result is False.
    ''' </summary>
    Public Function IncluirRegistroDepartamento() As Boolean
        IncluirRegistroDepartamento = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT INTO CadDepartamento ("
            SQL += "Departamento,"
            SQL += "Descricao"
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Departamento", Codigo)
            ' Only the description is upper-cased, not trimmed. " vendas" is stored as " VENDAS",
            ' while Codigo is stored exactly as given.
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)

            ' The affected row count is discarded. True only means that no exception was raised.
            cmd.ExecuteNonQuery()

            IncluirRegistroDepartamento = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Rewrites the description of the CadDepartamento row whose key equals Codigo. The key itself
    ''' cannot be changed through this method.
    ''' </summary>
    Public Function AlterarRegistroDepartamento() As Boolean
        AlterarRegistroDepartamento = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE CadDepartamento SET"
            SQL += " Descricao=?"
            SQL += " WHERE Departamento = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Descricao is added first because its "?" comes before the WHERE marker. Swapping
            ' these two calls would write the code into Descricao and match on the description.
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)
            cmd.Parameters.AddWithValue("@Departamento", Codigo)

            ' If no row has that key, zero rows change and the method still returns True.
            cmd.ExecuteNonQuery()

            AlterarRegistroDepartamento = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Removes the CadDepartamento row keyed by Codigo. A missing row is not an error and still
    ''' gives True.
    ''' </summary>
    Public Function ExcluirRegistroDepartamento() As Boolean
        ExcluirRegistroDepartamento = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' "DELETE table" without FROM is accepted by SQL Server.
            SQL = "DELETE CadDepartamento"
            SQL += " WHERE Departamento = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Departamento", Codigo)
            cmd.ExecuteNonQuery()

            ExcluirRegistroDepartamento = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the given grid with every column and row of CadDepartamento. Errors leave the grid
    ''' with its columns cleared and nothing new bound.
    ''' </summary>
    Public Sub PopulaGridDepartamento(ByRef dgv As System.Windows.Forms.DataGridView)
        Try
            ' Clears columns before rebinding so columns generated for a previously shown table do
            ' not remain alongside the new ones.
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT * FROM CadDepartamento (NOLOCK)"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()

            ' A fresh DataSet on each call keeps Fill from appending the same rows again to a
            ' table left over from the last load.
            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            ' Because the connection is already open, Fill leaves it open. The Finally block is
            ' what closes it.
            dtAdapter.Fill(DataSet, "Tabela")
            ' The grid is bound to the "Tabela" table inside the DataSet through DataMember, which
            ' must match the name passed to Fill.
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the department lookup, against CadSetor keyed on Setor. A missing row leaves
    ''' Descricao unchanged and still returns True.
    ''' </summary>
    Public Function SelectRegistroSetor() As Boolean
        SelectRegistroSetor = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT Setor, Descricao FROM CadSetor (NOLOCK) "
            SQL += "WHERE Setor = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' The single "?" in the WHERE clause receives Codigo. The parameter name has no effect
            ' on binding.
            cmd.Parameters.AddWithValue("@Setor", Codigo)

            RS = cmd.ExecuteReader

            If RS.Read = True Then
                Descricao = RS("Descricao").ToString.Trim
            End If

            RS.Close()

            SelectRegistroSetor = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Adds a CadSetor row from Codigo and the upper-cased Descricao. Parameter order matches the
    ''' column list: code first, then description.
    ''' </summary>
    Public Function IncluirRegistroSetor() As Boolean
        IncluirRegistroSetor = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT INTO CadSetor ("
            SQL += "Setor,"
            SQL += "Descricao"
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Setor", Codigo)
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)

            cmd.ExecuteNonQuery()

            IncluirRegistroSetor = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Updates the sector description for Codigo. The description marker precedes the key marker,
    ''' so the parameters are added in that order.
    ''' </summary>
    Public Function AlterarRegistroSetor() As Boolean
        AlterarRegistroSetor = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE CadSetor SET"
            SQL += " Descricao=?"
            SQL += " WHERE Setor = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)
            cmd.Parameters.AddWithValue("@Setor", Codigo)

            cmd.ExecuteNonQuery()

            AlterarRegistroSetor = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Deletes the CadSetor row keyed by Codigo. Zero matching rows still yields True.
    ''' </summary>
    Public Function ExcluirRegistroSetor() As Boolean
        ExcluirRegistroSetor = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "DELETE CadSetor"
            SQL += " WHERE Setor = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Setor", Codigo)
            cmd.ExecuteNonQuery()

            ExcluirRegistroSetor = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Binds every row of CadSetor to the grid through a new DataSet table named "Tabela", clearing
    ''' old columns first.
    ''' </summary>
    Public Sub PopulaGridSetor(ByRef dgv As System.Windows.Forms.DataGridView)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT * FROM CadSetor (NOLOCK)"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()

            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Reads the CadFamilia description for Codigo into Descricao, trimmed. True reports that the
    ''' query ran, whether or not a row was found.
    ''' </summary>
    Public Function SelectRegistroFamilia() As Boolean
        SelectRegistroFamilia = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT Familia, Descricao FROM CadFamilia (NOLOCK) "
            SQL += "WHERE Familia = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Familia", Codigo)

            RS = cmd.ExecuteReader

            If RS.Read = True Then
                Descricao = RS("Descricao").ToString.Trim
            End If

            RS.Close()

            SelectRegistroFamilia = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Inserts Codigo and the upper-cased Descricao into CadFamilia. Any rejection by the database
    ''' is shown and gives False.
    ''' </summary>
    Public Function IncluirRegistroFamilia() As Boolean
        IncluirRegistroFamilia = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT INTO CadFamilia ("
            SQL += "Familia,"
            SQL += "Descricao"
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Familia", Codigo)
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)

            cmd.ExecuteNonQuery()

            IncluirRegistroFamilia = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Changes only the description of the family keyed by Codigo. An unknown key changes nothing
    ''' and still gives True.
    ''' </summary>
    Public Function AlterarRegistroFamilia() As Boolean
        AlterarRegistroFamilia = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE CadFamilia SET"
            SQL += " Descricao=?"
            SQL += " WHERE Familia = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Order matters. The first "?" is Descricao and the second is the WHERE key.
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)
            cmd.Parameters.AddWithValue("@Familia", Codigo)

            cmd.ExecuteNonQuery()

            AlterarRegistroFamilia = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Removes the CadFamilia row for Codigo with a single statement.
    ''' </summary>
    Public Function ExcluirRegistroFamilia() As Boolean
        ExcluirRegistroFamilia = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "DELETE CadFamilia"
            SQL += " WHERE Familia = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Familia", Codigo)
            cmd.ExecuteNonQuery()

            ExcluirRegistroFamilia = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Loads all CadFamilia rows into the grid, replacing the previous DataSet and column set.
    ''' </summary>
    Public Sub PopulaGridFamilia(ByRef dgv As System.Windows.Forms.DataGridView)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT * FROM CadFamilia (NOLOCK)"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()

            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Reads the CadGrupo description for Codigo. The subgroup tables are not touched here.
    ''' </summary>
    Public Function SelectRegistroGrupo() As Boolean
        SelectRegistroGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT Grupo, Descricao FROM CadGrupo (NOLOCK) "
            SQL += "WHERE Grupo = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Grupo", Codigo)

            RS = cmd.ExecuteReader

            If RS.Read = True Then
                Descricao = RS("Descricao").ToString.Trim
            End If

            RS.Close()

            SelectRegistroGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Inserts a CadGrupo row from Codigo and the upper-cased Descricao. No subgroup rows are
    ''' created.
    ''' </summary>
    Public Function IncluirRegistroGrupo() As Boolean
        IncluirRegistroGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT INTO CadGrupo ("
            SQL += "Grupo,"
            SQL += "Descricao"
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Grupo", Codigo)
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)

            cmd.ExecuteNonQuery()

            IncluirRegistroGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Updates the CadGrupo description keyed by Codigo. Subgroup rows under that group are
    ''' unaffected.
    ''' </summary>
    Public Function AlterarRegistroGrupo() As Boolean
        AlterarRegistroGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE CadGrupo SET"
            SQL += " Descricao=?"
            SQL += " WHERE Grupo = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)
            cmd.Parameters.AddWithValue("@Grupo", Codigo)

            cmd.ExecuteNonQuery()

            AlterarRegistroGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Two-step delete of a group: first its subgroups, then the group itself. Two different fields
    ''' select the rows.
    ''' </summary>
    Public Function ExcluirRegistroGrupo() As Boolean
        ExcluirRegistroGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Rows in CadSubGrupo are deleted first, matched on CodigoGrupo, and only then the
            ' CadGrupo row, matched on Codigo. The caller must set both fields before calling. The
            ' two deletes run as separate statements with no transaction, so if the second fails
            ' the subgroup rows are already gone and the function returns False.
            SQL = "DELETE CadSubGrupo"
            SQL += " WHERE Grupo = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' CodigoGrupo, not Codigo, picks the subgroup rows. If CodigoGrupo differs from
            ' Codigo, for example by being empty, subgroups of another group, or none, are removed
            ' while the group row named by Codigo is deleted.
            cmd.Parameters.AddWithValue("@Grupo", CodigoGrupo)
            cmd.ExecuteNonQuery()


            SQL = "DELETE CadGrupo"
            SQL += " WHERE Grupo = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' The parameters were cleared above, so this "?" binds only to Codigo and not to the
            ' earlier CodigoGrupo value.
            cmd.Parameters.AddWithValue("@Grupo", Codigo)
            cmd.ExecuteNonQuery()

            ExcluirRegistroGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Binds every CadGrupo row to the grid. The subgroup grid is loaded separately and filtered by
    ''' CodigoGrupo.
    ''' </summary>
    Public Sub PopulaGridGrupo(ByRef dgv As System.Windows.Forms.DataGridView)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT * FROM CadGrupo (NOLOCK)"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()

            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Looks up a subgroup by its own code only. The Grupo column is not part of the filter, so if
    ''' the same SubGrupo code exists under several groups, the description comes from whichever row
    ''' the reader returns first.
    ''' </summary>
    Public Function SelectRegistroSubGrupo() As Boolean
        SelectRegistroSubGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT SubGrupo, Descricao FROM CadSubGrupo (NOLOCK) "
            SQL += "WHERE SubGrupo = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@SubGrupo", Codigo)

            RS = cmd.ExecuteReader

            ' Only the first row is read even when several match. Descricao keeps its old value
            ' when none match.
            If RS.Read = True Then
                Descricao = RS("Descricao").ToString.Trim
            End If

            RS.Close()

            SelectRegistroSubGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Inserts CodigoGrupo, Codigo and Descricao into CadSubGrupo.
    ''' </summary>
    Public Function IncluirRegistroSubGrupo() As Boolean
        ' Three markers in column order: Grupo, SubGrupo, Descricao. The AddWithValue calls below
        ' follow that exact order.
        IncluirRegistroSubGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT INTO CadSubGrupo ("
            SQL += "Grupo,"
            SQL += "SubGrupo,"
            SQL += "Descricao"
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' CodigoGrupo links the new subgroup to its parent. It must be set, as well as Codigo,
            ' before calling.
            cmd.Parameters.AddWithValue("@Grupo", CodigoGrupo)
            cmd.Parameters.AddWithValue("@SubGrupo", Codigo)
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)

            cmd.ExecuteNonQuery()

            IncluirRegistroSubGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Updates subgroup descriptions matched on SubGrupo alone. Every row with that code is
    ''' changed, under whatever group it belongs to.
    ''' </summary>
    Public Function AlterarRegistroSubGrupo() As Boolean
        AlterarRegistroSubGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE CadSubGrupo SET"
            SQL += " Descricao=?"
            ' "1=1" is always true, so the statement behaves as if the AND condition were the
            ' whole WHERE clause.
            SQL += " WHERE 1=1"
            SQL += " AND SubGrupo = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Descricao", Descricao.ToUpper)
            ' Second positional marker. Descricao was added first to match the earlier "?" in the
            ' SET clause.
            cmd.Parameters.AddWithValue("@SubGrupo", Codigo)

            cmd.ExecuteNonQuery()

            AlterarRegistroSubGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Deletes by subgroup code only, so every CadSubGrupo row with that code is removed, under any
    ''' group.
    ''' </summary>
    Public Function ExcluirRegistroSubGrupo() As Boolean
        ExcluirRegistroSubGrupo = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "DELETE CadSubGrupo"
            SQL += " WHERE SubGrupo = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Codigo here holds the subgroup code, so the caller must set it to the subgroup and
            ' not the group.
            cmd.Parameters.AddWithValue("@SubGrupo", Codigo)
            cmd.ExecuteNonQuery()

            ExcluirRegistroSubGrupo = True

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shows only the subgroups of one group. The caller must set CodigoGrupo before calling, or
    ''' the grid is bound to whichever rows match its current value, possibly none.
    ''' </summary>
    Public Sub PopulaGridSubGrupo(ByRef dgv As System.Windows.Forms.DataGridView)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT * FROM CadSubGrupo (NOLOCK)"
            ' The filter is appended after the NOLOCK hint, which belongs to the table reference
            ' in the FROM clause.
            SQL += " WHERE Grupo = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' The adapter runs the shared command, so this parameter must be present when Fill
            ' executes. It is cleared again by whichever method uses the command next.
            cmd.Parameters.AddWithValue("@Grupo", CodigoGrupo)

            DataSet = New DataSet
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub


End Class
