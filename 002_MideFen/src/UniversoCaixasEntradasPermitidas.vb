' Loads, from the management database reached through an OLE DB connection string, the list of
' inbox records that a given screen and user may see, and exposes them as a public list filled
' once in the constructor. The constructor builds one SQL query joining inboxes to their
' centralizers. It appends filters chosen by the calling screen's origin and by the user's login
' and profile, binds the login as positional parameters, then reads each row into a nested
' property-bag class. No other call is needed: after New returns, the list holds the results
' ordered by inbox identification, or is empty when no row matches.
Option Strict Off
Imports System
Imports System.Runtime.CompilerServices
Imports System.Data
Imports System.Data.OleDb

Public Class UniversoCaixasEntradasPermitidas

    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Filled only by the constructor, one entry per returned row in ascending Identificacao order;
    ''' callers read it directly, and changes they make to it stay in memory.
    ''' </summary>
    Public ListaCaixaEntradaPermitidas As New List(Of CaixaEntradaDadosBasicos)

    ''' <summary>
    ''' OrigemTela picks the screen-specific filter ("GFE", "SPED" or "GADGET"; any other value adds
    ''' none), while UsuarioLogin and PerfilUsuario decide whether rows are limited to what the user
    ''' administers. Any database failure surfaces as an exception from New, so no object exists
    ''' with a partly read result.
    ''' </summary>
    Public Sub New(ConnectionStringMYGASGER As String, OrigemTela As String, UsuarioLogin As String, PerfilUsuario As String)

        Dim ConnMyGasger1 As New OleDbConnection
        Dim cmdMyGasger1 As New OleDbCommand
        Dim DbDrMyGasger1 As OleDbDataReader
        Dim sSQL1 As String
        Dim xCaixaEntradaDadosBasicos As CaixaEntradaDadosBasicos

        Try

            'conexao com a base do MYGASGER
            ConnMyGasger1.ConnectionString = ConnectionStringMYGASGER
            cmdMyGasger1.Connection = ConnMyGasger1
            ' The connection object is new here, so this check simply opens it; the Finally block
            ' closes it again.
            If ConnMyGasger1.State = ConnectionState.Closed Then ConnMyGasger1.Open()

            ' Nullable flag columns are coalesced to 'N' and text columns to '' in SQL, so the
            ' reader never hands back DBNull for them; columns without isnull still become ""
            ' later because DBNull.ToString returns an empty string.
            sSQL1 = "select e.Identificacao, "
            sSQL1 += "e.Nome,"
            sSQL1 += "Status = e.Status,"
            sSQL1 += "e.IPServidorSPED,"
            sSQL1 += "e.NomeDatabaseSPED,"
            sSQL1 += "e.Centralizador,"
            sSQL1 += "NomeCentralizador = c.Nome,"
            sSQL1 += "c.ServidorLocalRemoto,"
            sSQL1 += "c.TipoBase,"
            sSQL1 += "IPServidorSPED,"
            sSQL1 += "NomeDatabaseSPED,"
            sSQL1 += "ServidorLocalRemoto,"
            sSQL1 += "TipoBase,"
            sSQL1 += "GDFELight = isnull(c.GDFELight,0),"
            sSQL1 += "ECF = isnull(e.ECF,'N'),"
            sSQL1 += "BAK = isnull(e.BAK,'N'),"
            sSQL1 += "NFE  = isnull(e.NFE,'N'),"
            sSQL1 += "NFC = isnull(e.NFC,'N'),"
            sSQL1 += "INTE = isnull(e.INTE,'N'),"
            sSQL1 += "GGET = isnull(e.GGET,'N'),"
            sSQL1 += "SPED = isnull(e.SPED,'N'),"
            sSQL1 += "TSPED = isnull(e.TSPED,'N'),"
            sSQL1 += "PRD = isnull(e.PRD,'N'),"
            sSQL1 += "SPK = isnull(e.SPK,'N'),"
            sSQL1 += "IMPC = isnull(e.IMPC,'N'),"
            sSQL1 += "INV = isnull(e.INV,'N'),"
            sSQL1 += "WSProducao = isnull(e.WSProducao,'N'),"
            sSQL1 += "WSProducaoPRD = isnull(e.WSProducaoPRD,'N'),"
            sSQL1 += "OptanteSimplesNacional = isnull(e.OptanteSimplesNacional,'N'),"
            sSQL1 += "RegimeTributario = isnull(e.RegimeTributario,'N'),"
            sSQL1 += "IndAtiv = isnull(e.IndAtiv,'N'),"
            sSQL1 += "GCD = isnull(e.GCD,'N'),"
            sSQL1 += "CodigoCidade = isnull(e.CodigoCidade, ''), "
            sSQL1 += "InscricaoMunicipal = isnull(e.InscricaoMunicipal, ''), "
            sSQL1 += "CertificadoSerial = isnull(e.CertificadoSerial, '') "
            ' Inner join written in the comma-and-WHERE form; the nolock hints read without taking
            ' shared locks, so rows in the middle of an update can be seen. The base rule for
            ' every origin is an inbox status of A or B.
            sSQL1 += " from TORROREXCaixaEntrada e with (nolock), TORROREXCentralizador c with (nolock) "
            sSQL1 += " WHERE e.Centralizador = c.Identificacao"
            sSQL1 += " AND e.Status in ('A','B')"

            ' GFE accepts centralizers in statuses A, T, M or H and treats a null TipoRegistro as
            ' 'C'.
            If OrigemTela = "GFE" Then
                sSQL1 += " AND c.status in ('A','T','M','H')"
                sSQL1 += " AND isnull(c.TipoRegistro,'C') = 'C'"
                ' The running executable's name is trimmed and upper-cased before comparing, so
                ' letter case in the file name doesn't matter; under that executable GFE requires
                ' a centralizer with a nonzero GDFELight, otherwise the inbox needs at least one
                ' of BAK, ECF or NFC set to 'S'.
                If AppDomain.CurrentDomain.FriendlyName.Trim.ToUpper = "FiscalAmigo.exe".ToUpper Then
                    sSQL1 += " AND isnull(c.GDFELight,0) <> 0"
                Else
                    sSQL1 += " and (e.BAK = 'S' or e.ECF = 'S' or e.NFC = 'S')"
                End If
            ElseIf OrigemTela = "SPED" Then
                ' SPED and GADGET accept only centralizers whose status is exactly A, and each
                ' requires its own pair of flags on the inbox.
                sSQL1 += " AND c.status = 'A'"
                sSQL1 += " and (e.SPED = 'S' or e.PRD = 'S')"
            ElseIf OrigemTela = "GADGET" Then
                sSQL1 += " AND c.status = 'A'"
                sSQL1 += " AND isnull(c.TipoRegistro,'C') = 'C'"
                sSQL1 += " and (e.TSPED = 'S' or e.GGET = 'S')"
            End If

            ' Val reads the leading number of the profile text, so "6" gives 6 and a blank or
            ' non-numeric profile gives 0. The login NSQP or a zero profile skips the user filter
            ' and sees every inbox the origin filter allows; any other profile limits rows to
            ' centralizers where the login's CPF is registered as administrator.
            If UsuarioLogin <> "NSQP" And Val(PerfilUsuario) <> 0 Then
                sSQL1 += " and exists (select 1 from TORROREXUsuariosAdminCentralizadores a (nolock)"
                sSQL1 += " where a.centralizador = c.identificacao"
                sSQL1 += " and a.CPF = ?)"
                ' OLE DB binds parameters by position, not by name, so the order of AddWithValue
                ' calls must match the order of the ? markers in the text; the names are only
                ' labels.
                cmdMyGasger1.Parameters.AddWithValue("@CPF", UsuarioLogin.Trim)
                ' Profile 6 adds a second, narrower check: the same CPF must also be linked to
                ' this specific inbox within its centralizer. Example: profile "6" with login "
                ' 123 " produces two ? markers, both bound in turn to the trimmed "123".
                If UsuarioLogin <> "NSQP" And Val(PerfilUsuario) = 6 Then
                    sSQL1 += " and exists (select 1 from TORROREXUsuariosAdminCaixasEntradas u (nolock)"
                    sSQL1 += " where u.centralizador = e.Centralizador"
                    sSQL1 += " and u.CaixaEntrada = e.Identificacao"
                    sSQL1 += " and u.CPF = ?)"
                    cmdMyGasger1.Parameters.AddWithValue("@CPF2", UsuarioLogin.Trim)
                End If
            End If

            ' ORDER BY is appended last because it has to follow every WHERE condition added
            ' above.
            sSQL1 += " order by e.Identificacao"

            cmdMyGasger1.CommandText = sSQL1
            ' The reader is forward-only; each Read advances one row and returns False after the
            ' last, ending the loop.
            DbDrMyGasger1 = cmdMyGasger1.ExecuteReader
            While DbDrMyGasger1.Read
                xCaixaEntradaDadosBasicos = New CaixaEntradaDadosBasicos
                ' Column names here must match the names or aliases in the SELECT; an unknown name
                ' throws, and the Catch rewraps it. Every value is trimmed, so fixed-width char
                ' columns arrive without trailing spaces.
                xCaixaEntradaDadosBasicos.CaixaEntrada = DbDrMyGasger1("Identificacao").ToString.Trim
                xCaixaEntradaDadosBasicos.NomeCaixaEntrada = DbDrMyGasger1("Nome").ToString.Trim
                xCaixaEntradaDadosBasicos.Status = DbDrMyGasger1("Status").ToString.Trim
                xCaixaEntradaDadosBasicos.IPServidorSPED = DbDrMyGasger1("IPServidorSPED").ToString.Trim
                xCaixaEntradaDadosBasicos.NomeDatabaseSPED = DbDrMyGasger1("NomeDatabaseSPED").ToString.Trim
                xCaixaEntradaDadosBasicos.Centralizador = DbDrMyGasger1("Centralizador").ToString.Trim
                xCaixaEntradaDadosBasicos.NomeCentralizador = DbDrMyGasger1("NomeCentralizador").ToString.Trim
                xCaixaEntradaDadosBasicos.ServidorLocalRemoto = DbDrMyGasger1("ServidorLocalRemoto").ToString.Trim
                xCaixaEntradaDadosBasicos.TipoBase = DbDrMyGasger1("TipoBase").ToString.Trim
                xCaixaEntradaDadosBasicos.ECF = DbDrMyGasger1("ECF").ToString.Trim
                xCaixaEntradaDadosBasicos.BAK = DbDrMyGasger1("BAK").ToString.Trim
                xCaixaEntradaDadosBasicos.NFE = DbDrMyGasger1("NFE").ToString.Trim
                xCaixaEntradaDadosBasicos.NFC = DbDrMyGasger1("NFC").ToString.Trim
                xCaixaEntradaDadosBasicos.INTE = DbDrMyGasger1("INTE").ToString.Trim
                xCaixaEntradaDadosBasicos.GGET = DbDrMyGasger1("GGET").ToString.Trim
                xCaixaEntradaDadosBasicos.SPED = DbDrMyGasger1("SPED").ToString.Trim
                xCaixaEntradaDadosBasicos.TSPED = DbDrMyGasger1("TSPED").ToString.Trim
                xCaixaEntradaDadosBasicos.PRD = DbDrMyGasger1("PRD").ToString.Trim
                xCaixaEntradaDadosBasicos.SPK = DbDrMyGasger1("SPK").ToString.Trim
                xCaixaEntradaDadosBasicos.IMPC = DbDrMyGasger1("IMPC").ToString.Trim
                xCaixaEntradaDadosBasicos.INV = DbDrMyGasger1("INV").ToString.Trim
                xCaixaEntradaDadosBasicos.WSProducao = DbDrMyGasger1("WSProducao").ToString.Trim
                xCaixaEntradaDadosBasicos.WSProducaoPRD = DbDrMyGasger1("WSProducaoPRD").ToString.Trim
                xCaixaEntradaDadosBasicos.OptanteSimplesNacional = DbDrMyGasger1("OptanteSimplesNacional").ToString.Trim
                xCaixaEntradaDadosBasicos.RegimeTributario = DbDrMyGasger1("RegimeTributario").ToString.Trim
                xCaixaEntradaDadosBasicos.IndAtiv = DbDrMyGasger1("IndAtiv").ToString.Trim
                xCaixaEntradaDadosBasicos.GCD = DbDrMyGasger1("GCD").ToString.Trim
                xCaixaEntradaDadosBasicos.CodigoCidade = DbDrMyGasger1("CodigoCidade").ToString.Trim
                xCaixaEntradaDadosBasicos.InscricaoMunicipal = DbDrMyGasger1("InscricaoMunicipal").ToString.Trim
                xCaixaEntradaDadosBasicos.CertificadoSerial = DbDrMyGasger1("CertificadoSerial").ToString.Trim

                ' A fresh object is created per row, so list entries never share state.
                ListaCaixaEntradaPermitidas.Add(xCaixaEntradaDadosBasicos)
            End While
            DbDrMyGasger1.Close()


        Catch ex As Exception
            ' Callers receive a plain Exception whose message is "Erro: " followed by the original
            ' message; the original exception isn't attached as the inner exception.
            Throw New Exception("Erro: " & ex.Message)
        Finally
            ' Runs on success and failure alike, so the connection is closed whether reading
            ' finished or threw.
            If ConnMyGasger1.State = ConnectionState.Open Then ConnMyGasger1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Holder for one inbox row; each backing field starts as "", so a property read before
    ''' assignment returns an empty string rather than Nothing.
    ''' </summary>
    Public Class CaixaEntradaDadosBasicos
        Private _CaixaEntrada As String = ""
        Private _NomeCaixaEntrada As String = ""
        Private _Status As String = ""
        Private _IPServidorSPED As String = ""
        Private _NomeDatabaseSPED As String = ""
        Private _Centralizador As String = ""
        Private _NomeCentralizador As String = ""
        Private _ServidorLocalRemoto As String = ""
        Private _TipoBase As String = ""
        Private _GDFELight As String = ""
        ''' <summary>
        ''' Flag fields; when filled by the outer constructor they hold the trimmed column value,
        ''' which is 'N' wherever the database column was null.
        ''' </summary>
        Private _ECF As String = ""
        Private _BAK As String = ""
        Private _NFE As String = ""
        Private _NFC As String = ""
        Private _INTE As String = ""
        Private _GGET As String = ""
        Private _SPED As String = ""
        Private _TSPED As String = ""
        Private _PRD As String = ""
        Private _SPK As String = ""
        Private _IMPC As String = ""
        Private _INV As String = ""
        Private _WSProducao As String = ""
        Private _WSProducaoPRD As String = ""
        Private _OptanteSimplesNacional As String = ""
        Private _RegimeTributario As String = ""
        Private _IndAtiv As String = ""
        Private _GCD As String = ""
        Private _CodigoCidade As String = ""
        Private _InscricaoMunicipal As String = ""
        Private _CertificadoSerial As String = ""

        ''' <summary>
        ''' Inbox identification; the outer list is sorted by this value.
        ''' </summary>
        Property CaixaEntrada() As String
            Get
                Return _CaixaEntrada
            End Get
            Set(ByVal value As String)
                _CaixaEntrada = value
            End Set
        End Property

        Property NomeCaixaEntrada() As String
            Get
                Return _NomeCaixaEntrada
            End Get
            Set(ByVal value As String)
                _NomeCaixaEntrada = value
            End Set
        End Property

        Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property

        ''' <summary>
        ''' Read from a column without isnull, so a null in the database arrives here as "" through
        ''' ToString.
        ''' </summary>
        Property IPServidorSPED() As String
            Get
                Return _IPServidorSPED
            End Get
            Set(ByVal value As String)
                _IPServidorSPED = value
            End Set
        End Property

        Property NomeDatabaseSPED() As String
            Get
                Return _NomeDatabaseSPED
            End Get
            Set(ByVal value As String)
                _NomeDatabaseSPED = value
            End Set
        End Property

        ''' <summary>
        ''' Identification of the owning centralizer, the value matched against the centralizer
        ''' table's Identificacao in the join and in the profile filters.
        ''' </summary>
        Property Centralizador() As String
            Get
                Return _Centralizador
            End Get
            Set(ByVal value As String)
                _Centralizador = value
            End Set
        End Property

        Property NomeCentralizador() As String
            Get
                Return _NomeCentralizador
            End Get
            Set(ByVal value As String)
                _NomeCentralizador = value
            End Set
        End Property

        Property ServidorLocalRemoto() As String
            Get
                Return _ServidorLocalRemoto
            End Get
            Set(ByVal value As String)
                _ServidorLocalRemoto = value
            End Set
        End Property

        Property TipoBase() As String
            Get
                Return _TipoBase
            End Get
            Set(ByVal value As String)
                _TipoBase = value
            End Set
        End Property

        Property GDFELight() As String
            Get
                Return _GDFELight
            End Get
            Set(ByVal value As String)
                _GDFELight = value
            End Set
        End Property

        Property ECF() As String
            Get
                Return _ECF
            End Get
            Set(ByVal value As String)
                _ECF = value
            End Set
        End Property

        Property BAK() As String
            Get
                Return _BAK
            End Get
            Set(ByVal value As String)
                _BAK = value
            End Set
        End Property

        Property NFE() As String
            Get
                Return _NFE
            End Get
            Set(ByVal value As String)
                _NFE = value
            End Set
        End Property

        Property NFC() As String
            Get
                Return _NFC
            End Get
            Set(ByVal value As String)
                _NFC = value
            End Set
        End Property

        Property INTE() As String
            Get
                Return _INTE
            End Get
            Set(ByVal value As String)
                _INTE = value
            End Set
        End Property

        Property GGET() As String
            Get
                Return _GGET
            End Get
            Set(ByVal value As String)
                _GGET = value
            End Set
        End Property

        Property SPED() As String
            Get
                Return _SPED
            End Get
            Set(ByVal value As String)
                _SPED = value
            End Set
        End Property

        Property TSPED() As String
            Get
                Return _TSPED
            End Get
            Set(ByVal value As String)
                _TSPED = value
            End Set
        End Property

        Property PRD() As String
            Get
                Return _PRD
            End Get
            Set(ByVal value As String)
                _PRD = value
            End Set
        End Property

        Property SPK() As String
            Get
                Return _SPK
            End Get
            Set(ByVal value As String)
                _SPK = value
            End Set
        End Property

        Property IMPC() As String
            Get
                Return _IMPC
            End Get
            Set(ByVal value As String)
                _IMPC = value
            End Set
        End Property

        Property INV() As String
            Get
                Return _INV
            End Get
            Set(ByVal value As String)
                _INV = value
            End Set
        End Property

        Property WSProducao() As String
            Get
                Return _WSProducao
            End Get
            Set(ByVal value As String)
                _WSProducao = value
            End Set
        End Property

        Property WSProducaoPRD() As String
            Get
                Return _WSProducaoPRD
            End Get
            Set(ByVal value As String)
                _WSProducaoPRD = value
            End Set
        End Property

        Property OptanteSimplesNacional() As String
            Get
                Return _OptanteSimplesNacional
            End Get
            Set(ByVal value As String)
                _OptanteSimplesNacional = value
            End Set
        End Property

        Property RegimeTributario() As String
            Get
                Return _RegimeTributario
            End Get
            Set(ByVal value As String)
                _RegimeTributario = value
            End Set
        End Property

        Property IndAtiv() As String
            Get
                Return _IndAtiv
            End Get
            Set(ByVal value As String)
                _IndAtiv = value
            End Set
        End Property

        Property GCD() As String
            Get
                Return _GCD
            End Get
            Set(ByVal value As String)
                _GCD = value
            End Set
        End Property

        ''' <summary>
        ''' These three come from columns coalesced to '' in the query, so a null in the database
        ''' reads as an empty string.
        ''' </summary>
        Property CodigoCidade() As String
            Get
                Return _CodigoCidade
            End Get
            Set(value As String)
                _CodigoCidade = value
            End Set
        End Property

        Property InscricaoMunicipal() As String
            Get
                Return _InscricaoMunicipal
            End Get
            Set(value As String)
                _InscricaoMunicipal = value
            End Set
        End Property

        Property CertificadoSerial() As String
            Get
                Return _CertificadoSerial
            End Get
            Set(value As String)
                _CertificadoSerial = value
            End Set
        End Property

    End Class


End Class
